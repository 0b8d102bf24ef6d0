' Fills the label designer's lookup and combo editors from the database and from the local
' printing system, and copies stored properties of a clicked text box into the editing controls.
' Operation names come from Common.LookupLabelOperation, and GetLabelPrintItem takes an operation
' name, loads that operation's print items and copies each item's ValueMember from the label
' settings. Printer names come from the installed printers, and the paper list is rebuilt for
' whichever printer name GetPrinterPaper receives. When a lookup query returns no rows, an empty
' table with the expected columns is bound instead, so the editors keep a usable schema. LoadData
' reads the saved setting for the current label name and event, opening and closing the shared
' AppSetting.DBConnection around its single query.
Imports System.Windows.Forms
Imports System.Drawing.Printing

Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.DXErrorProvider

Imports Chronos.CPM.Controls

Imports System
Imports System.Data.DataTableExtensions
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Text

Partial Public Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    Public Property TableMode As String

    Dim m_LabelSummary As DataSet
    Public Property labelSummary() As DataSet
        Get
            Return m_LabelSummary
        End Get
        Set(ByVal value As DataSet)
            m_LabelSummary = value
        End Set
    End Property

    Public Property FocusedRow As DataRow

    Private lookupLabelOpe As New DataSet
    Private Sub GetLabelOperation()

        ' The previous set is emptied and then replaced by whatever Common returns.
        lookupLabelOpe.Tables.Clear()
        lookupLabelOpe = Common.LookupLabelOperation(AppSetting.DBConnection, AppSetting.PostEvent)

        ' A missing table and an empty table are handled the same way.
        If Not lookupLabelOpe.Tables.Count = 0 AndAlso lookupLabelOpe.Tables(0).Rows.Count > 0 Then
            With OperationLookupEdit
                .Properties.DataSource = lookupLabelOpe.Tables(0)
                .Properties.DisplayMember = "Operation"
                .Properties.ValueMember = "Operation"
            End With
        Else

            ' An empty LookupOpe table with Operation and TextOperation columns is bound instead.
            ' In this case the display member is TextOperation, whereas real data displays
            ' Operation.
            lookupLabelOpe.Tables.Clear()
            lookupLabelOpe.Tables.Add("LookupOpe")
            lookupLabelOpe.Tables("LookupOpe").Columns.Add("Operation")
            lookupLabelOpe.Tables("LookupOpe").Columns.Add("TextOperation")

            With OperationLookupEdit
                .Properties.DataSource = lookupLabelOpe.Tables("LookupOpe")
                .Properties.DisplayMember = "TextOperation"
                .Properties.ValueMember = "Operation"
            End With
        End If

        ' The dropdown columns are generated from the bound table's columns, so HideSystemColumns
        ' runs after they exist.
        OperationLookupEdit.Properties.PopulateColumns()

        AppSetting.HideSystemColumns(OperationLookupEdit)
    End Sub

    Private lookupLabelPrintItem As DataSet
    Private Sub GetLabelPrintItem(ByVal OpeName As String)
        ' A blank or whitespace-only name returns before anything is touched, so the previously
        ' bound print items stay in the editor.
        If OpeName.Trim = String.Empty Then
            Return
        End If

        lookupLabelPrintItem = Common.LookupLabelPrintItemByOperation(AppSetting.DBConnection, AppSetting.PostEvent, OpeName)

        If Not lookupLabelPrintItem.Tables.Count = 0 AndAlso lookupLabelPrintItem.Tables(0).Rows.Count > 0 Then


            Dim selectedRow() As DataRow
            ' Rows whose PrintItemName is exactly Criteria1 are deleted, and AcceptChanges removes
            ' them from the table rather than leaving them marked Deleted. For example, five rows
            ' with one Criteria1 row leave four rows bound.
            selectedRow = lookupLabelPrintItem.Tables(0).Select("PrintItemName='Criteria1'")
            If selectedRow.Length > 0 Then
                For Each row As DataRow In selectedRow
                    If Not row.RowState = DataRowState.Deleted Then
                        row.Delete()
                    End If
                Next
            End If
            lookupLabelPrintItem.Tables(0).AcceptChanges()

            With PrintItemLookupEdit
                .Properties.DataSource = lookupLabelPrintItem.Tables(0)
                .Properties.DisplayMember = "PrintItemName"
                .Properties.ValueMember = "PrintItem"
            End With
        Else

            ' When no rows come back, an empty PrintItem table with PrintItem and PrintItemName
            ' columns is bound. It uses the same display and value members as real data.
            lookupLabelPrintItem.Tables.Clear()
            lookupLabelPrintItem.Tables.Add("PrintItem")
            lookupLabelPrintItem.Tables("PrintItem").Columns.Add("PrintItem")
            lookupLabelPrintItem.Tables("PrintItem").Columns.Add("PrintItemName")

            With PrintItemLookupEdit
                .Properties.DataSource = lookupLabelPrintItem.Tables(0)
                .Properties.DisplayMember = "PrintItemName"
                .Properties.ValueMember = "PrintItem"
            End With

        End If

        PrintItemLookupEdit.Properties.PopulateColumns()

        AppSetting.HideSystemColumns(PrintItemLookupEdit)

        ' Each print item takes ValueMember from the first setting row whose PrintItemName matches
        ' after trimming and upper-casing. For example, " barcode " matches "BARCODE". Items with
        ' no match keep their current value.
        Dim ds As DataSet = Common.LookupSettingLabel(AppSetting.DBConnection, AppSetting.PostEvent, True, Common.LabelSettingSet.Both)

        For Each dr As DataRow In lookupLabelPrintItem.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                For Each row As DataRow In ds.Tables(0).Rows
                    If Common.GetString(row("PrintItemName")).Trim.ToUpper = Common.GetString(dr("PrintItemName")).Trim.ToUpper Then
                        dr("ValueMember") = row("ValueMember")
                        Exit For
                    End If
                Next
            End If
        Next

    End Sub
    'This procedure is used to retrieve a list of printers installed on the user's local machine.
    Public Sub GetLocalMachinePrinterList(ByRef cb As ComboBoxEdit)
        ' Printer names are appended in the order InstalledPrinters lists them. Existing items are
        ' not cleared, so a second call adds the names again. Index 0 is selected whenever the
        ' list has any item.
        Dim i As Integer = 0
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Dim strPrinterName As String = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(i)
            cb.Properties.Items.Add(strPrinterName)
        Next i

        If cb.Properties.Items.Count > 0 Then
            cb.SelectedIndex = 0
        End If
    End Sub

    Private Sub GetPrinterPaper(ByVal PrinterName As String)
        ' A blank printer name leaves both the paper list and the cursor unchanged.
        If PrinterName.Trim = String.Empty Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The list is cleared first so that switching printers does not mix their paper sizes.
        cmbPrinterPaper.Properties.Items.Clear()

        Dim strPaperName As String
        Dim pgPage As New System.Drawing.Printing.PrintDocument
            ' Setting PrinterName on a fresh PrintDocument makes PaperSizes report that printer's
            ' papers.
            pgPage.PrinterSettings.PrinterName = PrinterName
            'Loop through the list of paper sizes and add each one to the cmbPrinterPaper control.
            Dim i As Integer = 0
            For i = 0 To pgPage.PrinterSettings.PaperSizes.Count - 1
                strPaperName = pgPage.PrinterSettings.PaperSizes(i).PaperName
                cmbPrinterPaper.Properties.Items.Add(strPaperName)
            Next i
            'Set init paper size
            If cmbPrinterPaper.Properties.Items.Count > 0 Then
                cmbPrinterPaper.SelectedIndex = 0
            End If

        ' The wait cursor is restored and the temporary document is disposed once the list is
        ' filled.
        Me.Cursor = Cursors.Default
        pgPage.Dispose()
        pgPage = Nothing
    End Sub

    ''' <summary>
    ''' Only a PTextBox sender has its properties pushed into the editors. Each property that is
    ''' missing or blank falls back to a default: font size "10", character length 30, and empty
    ''' text for the print item, font type, free text and orientation. The flag passed to SaveData
    ''' tells it which of the two branches ran.
    ''' </summary>
    Private Sub BindingDataToEdit(ByVal sender As Object, ByVal e As MouseEventArgs)
        If TypeOf sender Is PTextBox Then
            Dim txt As PTextBox = TryCast(sender, PTextBox)

            If Not txt.GetStringProperty(sprintItemProp) Is Nothing AndAlso Not txt.GetStringProperty(sprintItemProp).ToString.Trim = String.Empty Then

                PrintItemLookupEdit.EditValue = txt.GetStringProperty(sprintItemProp).ToString
                Dim str As String = PrintItemLookupEdit.EditValue.ToString
                ' The free-text memo is editable only for the "Free Text" print item. For any
                ' other item it is emptied and disabled.
                If str = "Free Text" Then
                    MemoFreeText.Enabled = True
                Else
                    MemoFreeText.Text = String.Empty
                    MemoFreeText.Enabled = False
                End If
            Else
                PrintItemLookupEdit.EditValue = String.Empty
            End If

            If Not txt.GetStringProperty(sfontTypeProp) Is Nothing AndAlso Not txt.GetStringProperty(sfontTypeProp).ToString.Trim = String.Empty Then
                FontType.EditValue = txt.GetStringProperty(sfontTypeProp).ToString
            Else
                FontType.EditValue = String.Empty
            End If

            If Not txt.GetStringProperty(sFontSizeProp) Is Nothing AndAlso Not txt.GetStringProperty(sFontSizeProp).ToString.Trim = String.Empty Then
                txtFontSize.Text = txt.GetStringProperty(sFontSizeProp).ToString
            Else
                txtFontSize.Text = "10"
            End If

            If Not txt.GetStringProperty(sNMCharLength) Is Nothing AndAlso Not txt.GetStringProperty(sNMCharLength).ToString.Trim = String.Empty Then
                ' The stored string is assigned to the numeric editor's Value.
                NMCharLength.Value = txt.GetStringProperty(sNMCharLength).ToString
            Else
                NMCharLength.Value = 30
            End If

            If Not txt.GetStringProperty(sFreeTextProp) Is Nothing AndAlso Not txt.GetStringProperty(sFreeTextProp).ToString.Trim = String.Empty Then
                MemoFreeText.Text = txt.GetStringProperty(sFreeTextProp).ToString.Trim
            Else
                MemoFreeText.Text = String.Empty
            End If

            If Not txt.GetStringProperty(sOrientation) Is Nothing AndAlso Not txt.GetStringProperty(sOrientation).ToString.Trim = String.Empty Then
                cmbOrientation.EditValue = txt.GetStringProperty(sOrientation).ToString.Trim
            Else
                cmbOrientation.EditValue = String.Empty
            End If

            SaveData(True, sender)
        Else
            SaveData(False, sender)
        End If
    End Sub

    Private Sub LoadData()

        Dim Label_cmd As New SqlCommand
        AppSetting.DBConnection.OpenDB()
        Try
        With Label_cmd
            .CommandType = CommandType.Text
            .Connection = AppSetting.DBConnection.DBConnection
            ' The operation code is the upper-cased label name, and the event name is passed as a
            ' parameter.
            .CommandText = "SELECT LABEL_INFO FROM T_LABEL_SETTING " _
                          & "WHERE (OPERATION_CODE = " & AppSetting.QuoteString(txtLabelName.Text.ToUpper) & ") AND (EVENT_NAME = @EventName)"
            .Parameters.AddWithValue("@EventName", CStr(AppSetting.PostEvent))

            Using SettingReader As SqlDataReader = .ExecuteReader()
            ' Only the first returned row is read.
            SettingReader.Read()

            ' Check data
            If SettingReader.HasRows AndAlso Not SettingReader.IsDBNull(0) Then
                cmbPrinterPaper.EditValue = SettingReader.GetString(0)
                cmbPaperOrientation.EditValue = SettingReader.GetString(1)
            Else
                cmbPrinterPaper.EditValue = String.Empty
                cmbPaperOrientation.EditValue = String.Empty
            End If

            SettingReader.Close()
            End Using
        End With
        Finally
        ' The connection opened before the Try is closed here even if the query throws, and the
        ' command is disposed afterwards.
        AppSetting.DBConnection.CloseDB()

        Label_cmd.Dispose()
        End Try
    End Sub

End Class

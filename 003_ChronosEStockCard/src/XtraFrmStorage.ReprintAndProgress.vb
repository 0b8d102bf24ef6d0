' Supports a storage form: adding typed units of measure to a lookup list, checking the quantity
' box, reprinting queued labels, opening layout customization, showing a progress window, and
' finding an item code among inventory components. The UOM handler appends accepted entries to the
' first table of IN_ds. Label reprints and component queries all go through the shared
' classPublicVar.PublicDB, opening it before the work and closing it afterwards. EndProgress must
' follow ShowProgress, because only ShowProgress creates the _progress window that EndProgress
' disposes.
Imports Chronos.EStockCard.Common
Imports System.Data.SqlClient

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Its first table must have an item_uom column, because ProcessNewValue appends each accepted
    ''' unit of measure there as a new row.
    ''' </summary>
    Dim IN_ds As DataSet
    Private _progress As XtrafrmProgress

#Region "UOM Lookup ItemlookupedirPROCESSNEWVALUE"
    ''' <summary>
    ''' Runs when the user types a value the UOM lookup does not list. Blank text does nothing.
    ''' Otherwise it checks, in order: the permission flag, then a lookup with the last argument
    ''' False (a hit is refused with a message), then a lookup with True (a hit is added silently).
    ''' If neither lookup hits, the user is asked whether to add the value.
    ''' </summary>
    Private Sub itemUOMLookup_ProcessNewValue(ByVal c As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles itemUOMLookup.ProcessNewValue
        ' Blank text leaves e.Handled untouched, so the editor keeps its default handling.
        If e.DisplayValue.ToString = String.Empty Then Exit Sub
        If Not classPublicVar.IN_ALLOWMOD_MODIFY_UOM_FROM_IN Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                       My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_UOM_FROM_IN _
                                                       + vbNewLine + vbNewLine + " " _
                                                       + My.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, _
                                                       My.Resources.Resources.Msg_Title_INFO, _
                                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Leaving Handled False means the editor does not treat the typed value as added to
            ' its list.
            e.Handled = False
            Exit Sub
        End If
        'CHECK IF EXISTS
        Dim UOMRow As DataRow 'row in master DB
        ' If this lookup finds a row, the value is refused with a message built from the typed
        ' text and a resource string.
        UOMRow = Common.LookupUOM(classPublicVar.PublicDB, classPublicVar.MYOB_DID, e.DisplayValue.ToString, False)
        If Not UOMRow Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                       e.DisplayValue.ToString _
                                                       + vbNewLine + My.Resources.Msg_COM_ADD_LIST_ALD_VOID, _
                                                       My.Resources.Resources.Msg_Title_INFO, _
                                                       MessageBoxButtons.OK, MessageBoxIcon.Information)


            e.Handled = False
            Exit Sub

        Else
            UOMRow = Nothing
            ' Only reached when the first lookup found nothing; the same text is looked up again
            ' with the flag set to True.
            UOMRow = Common.LookupUOM(classPublicVar.PublicDB, classPublicVar.MYOB_DID, e.DisplayValue.ToString, True)
            If Not UOMRow Is Nothing Then
                Dim newUOMrow As DataRow
                newUOMrow = IN_ds.Tables(0).NewRow
                newUOMrow("item_uom") = e.DisplayValue.ToString
                IN_ds.Tables(0).Rows.Add(newUOMrow)
                ' AcceptChanges marks the new row Unchanged, so later change tracking on IN_ds
                ' does not report it as an added row.
                IN_ds.Tables(0).AcceptChanges()

                ' Handled True tells the editor that the value is now in its data source, so the
                ' typed text is accepted.
                e.Handled = True
            Else

                ' The user is asked only when neither lookup matched. Yes adds the row as above;
                ' No rejects the value.
                If DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                           My.Resources.Msg_COM_ADD_LIST_START + e.DisplayValue.ToString + My.Resources.Msg_IN_ADDTOITEMUOMLIST, _
                                                                           My.Resources.Resources.Msg_Title_CFM, _
                                                                           MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Dim newUOMrow As DataRow
                    newUOMrow = IN_ds.Tables(0).NewRow
                    ' The raw DisplayValue object is stored here, whereas the other branch stores
                    ' its string.
                    newUOMrow("item_uom") = e.DisplayValue
                    IN_ds.Tables(0).Rows.Add(newUOMrow)
                    IN_ds.Tables(0).AcceptChanges()

                    e.Handled = True
                Else
                    ' On No the value is rejected, focus returns to the lookup and its text is
                    ' cleared, so the user can choose again.
                    e.Handled = False
                    Me.itemUOMLookup.Focus()
                    Me.itemUOMLookup.EditValue = String.Empty
                End If
            End If
        End If
    End Sub
#End Region

#Region "txtQty RenewNowState"

    ''' <summary>
    ''' For non-blank text the only work is the call to CheckNumeric; whether its result is negative
    ''' or not, the handler ends straight afterwards.
    ''' </summary>
    Private Sub TxtQty_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQty.Validated
        If Me.TxtQty.Text.Trim = String.Empty Then
            Exit Sub
        Else
            If CheckNumeric() < 0 Then
                Exit Sub
            End If

        End If

    End Sub

#End Region

#Region "Print button"

    ''' <summary>
    ''' Reprints every clsPrintLabelInfo held in PrintArrList, in order, each with its own printing
    ''' engine. Any status named in the Select Case shows an error and stops the loop; other
    ''' statuses let it continue. Example: with three labels where the second returns
    ''' InvalidPrinter, the first prints, the error appears, and the third is never attempted.
    ''' </summary>
    Private Sub cmdReprint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReprint.Click
        If Not PrintArrList Is Nothing AndAlso PrintArrList.Count > 0 Then
            For Each strOBJ In PrintArrList
                ' Each element must be convertible to clsPrintLabelInfo; the conversion happens at
                ' run time.
                Dim theInfo As clsPrintLabelInfo = strOBJ
                Dim mLabel As clsLabelPrintingEngine = New clsLabelPrintingEngine

                ' The database connection is opened for each label and closed straight after its
                ' print call, so it is not held open between labels.
                classPublicVar.PublicDB.OpenDB()
                Dim pStatus As clsLabelPrintingEngine.PrintStatus = _
                            mLabel.PrintLabelByName(classPublicVar.PublicDB, theInfo)
                classPublicVar.PublicDB.CloseDB()
                Select Case pStatus
                    Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        ' Every failure branch resets the cursor to the default before leaving.
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_INVALID_PRINTER, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                        DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, _
                                                                   My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, _
                                                                   My.Resources.Msg_Title_ERR, _
                                                                   MessageBoxButtons.OK, MessageBoxIcon.Stop)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                End Select
            Next
        End If

    End Sub

#End Region

    Private Sub sbCustomization_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles sbCustomization.Click
        ' The tag is built from the form enum, the module value and the form name, and is set
        ' before CustomizeLayout receives the layout control.
        Me.LayoutControlINCustom.Tag = _
                                       CommonFunctionality.TagGenerator(FormNameEnum.INVENTORY, _
                                                                        MODULES.MODULE_1_TRANSACTION, Me.Name)
        classPublicVar.CustomizeLayout(Me.LayoutControlINCustom, Me.sbCustomization, FormNameEnum.INVENTORY)
    End Sub

#Region "Progress bar"
    ''' <summary>
    ''' Overridable, so a derived form can replace how progress is shown. Update first repaints any
    ''' invalid parts of the form. Refresh then paints the new window at once, before the caller
    ''' carries on with work on the same thread.
    ''' </summary>
    Protected Overridable Sub ShowProgress()
        If Not Me Is Nothing Then Me.Update()
        _progress = New XtrafrmProgress(Me, False)
        _progress.Show()
        _progress.Refresh()
    End Sub

    ''' <summary>
    ''' Must follow ShowProgress. Setting the field back to Nothing drops the reference to the
    ''' disposed window.
    ''' </summary>
    Protected Overridable Sub EndProgress()
        _progress.Dispose()
        _progress = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Returns the DataSet holding the matching EST_COMPONENT rows as table "ITEMS", or Nothing if
    ''' there is no match. The code is trimmed both for the blank check and for the query, so "
    ''' A100 " searches for "A100" and "   " returns Nothing without touching the database. Matches
    ''' are limited to the current did with inventory_flag equal to 1.
    ''' </summary>
    Private Function checkitemcodeisonLIST(ByVal icode As String) As DataSet
        If icode.Trim = String.Empty Then Return Nothing
        Dim ds As New DataSet
        classPublicVar.PublicDB.OpenDB()
        Dim Adapter As New SqlDataAdapter
        Adapter.SelectCommand = New SqlCommand
        Adapter.SelectCommand.CommandType = CommandType.Text
        ' Because OpenDB opened the connection first, Fill leaves it open. That is why each exit
        ' path below calls CloseDB.
        Adapter.SelectCommand.Connection = classPublicVar.PublicDB.DBConnection
        Adapter.SelectCommand.CommandText = "SELECT * FROM EST_COMPONENT" _
                                            + " WHERE item_code=@item_code" _
                                            + " AND did=@did" _
                                            + " AND inventory_flag=1 "
        ' Values are passed as parameters, so the item code is never spliced into the SQL text.
        Adapter.SelectCommand.Parameters.AddWithValue("@item_code", icode.Trim())
        Adapter.SelectCommand.Parameters.AddWithValue("@did", classPublicVar.MYOB_DID)
        Try
            Adapter.Fill(ds, "ITEMS")
        Catch
            Adapter.Dispose()
            classPublicVar.PublicDB.CloseDB()
            ' After cleanup the original exception is rethrown to the caller unchanged.
            Throw
        End Try
        ' Nothing, not an empty DataSet, tells the caller that no row matched. In that case the
        ' unused DataSet is disposed.
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            classPublicVar.PublicDB.CloseDB()
            Adapter.Dispose()
            Return ds
        Else

            Adapter.Dispose()
            ds.Dispose()
            classPublicVar.PublicDB.CloseDB()
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Runs the same query as checkitemcodeisonLIST but returns only the first row. With no ORDER
    ''' BY, which row comes first among several matches is not fixed.
    ''' </summary>
    Private Function checkitemcodeisonSERIALIZEDLIST(ByVal icode As String) As DataRow
        If icode.Trim = String.Empty Then Return Nothing
        Dim ds As New DataSet
        classPublicVar.PublicDB.OpenDB()
        Dim Adapter As New SqlDataAdapter
        Adapter.SelectCommand = New SqlCommand
        Adapter.SelectCommand.CommandType = CommandType.Text
        Adapter.SelectCommand.Connection = classPublicVar.PublicDB.DBConnection
        Adapter.SelectCommand.CommandText = "SELECT * FROM EST_COMPONENT" _
                                            + " WHERE item_code=@item_code" _
                                            + " AND did=@did" _
                                            + " AND inventory_flag=1 "
        Adapter.SelectCommand.Parameters.AddWithValue("@item_code", icode.Trim())
        Adapter.SelectCommand.Parameters.AddWithValue("@did", classPublicVar.MYOB_DID)
        Try
            Adapter.Fill(ds, "ITEMS")
        Catch
            Adapter.Dispose()
            classPublicVar.PublicDB.CloseDB()
            Throw
        End Try
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            classPublicVar.PublicDB.CloseDB()
            Adapter.Dispose()
            ' The returned row still belongs to its table, which stays reachable through the row
            ' after this function ends.
            Return ds.Tables(0).Rows(0)
        Else
            Adapter.Dispose()
            ds.Dispose()
            classPublicVar.PublicDB.CloseDB()
            Return Nothing
        End If
    End Function

End Class

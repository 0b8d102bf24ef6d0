' Imports sales order detail lines from an Excel workbook into the form's grid. LoadFromExcel lets
' the user pick one .xls or .xlsx file and builds a five-column staging table, which
' LoadExcelWorksheet fills through OLE DB with the rows found after a title row. Each staged item
' code is then looked up in glkItem. Matches become new rows in m_dsSalesOrderDetail, taking their
' description and UOM from the lookup. Unmatched rows go into a copy of the staging schema that
' the user can view in a report form. The import finishes by optionally registering UOMs and
' recalculating the net amount, and it works on the form's shared gv, gc, glkItem and
' m_dsSalesOrderDetail.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.Common
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports System.IO
Imports Chronos.EStockCard.LibPath
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Member Variables Declaration "
#End Region

#Region "Structure and Function"
    'Upload Sales Order From Excel

    Protected Function LoadFromExcel() As Integer
        ' The prompt appears only when the grid already has rows, and answering No returns 0.
        ' Nothing in this method clears existing detail rows, so imported rows are appended to
        ' them.
        If gv.RowCount > 0 Then
            If XtraMessageBox.Show(Me.LookAndFeel, MSG_ALERT_LOAD_EXCEL, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return 0
            End If
        End If
        'step 1
        ' select the proposed file(bring out the dialog in order to select the proposal file)

        Dim openPfd As New OpenFileDialog()
        openPfd.Multiselect = False 'single file selected

        ' Cancelling the dialog, choosing a wrong extension, or being denied access returns -1. A
        ' declined prompt or a failed worksheet load returns 0.
        Dim DialogResult As DialogResult = openPfd.ShowDialog()
        If DialogResult <> Windows.Forms.DialogResult.OK Then
            Return -1
        End If

        Dim sProposeFile As String = String.Empty
        Try
            If openPfd.FileName.Trim() <> String.Empty Then
                ' The extension is trimmed and uppercased before it is compared, so ".Xlsx" and
                ' ".XLSX" both match the constants.
                If My.Computer.FileSystem.GetFileInfo(openPfd.FileName).Extension.Trim().ToUpper() = C_EXTENSION_XLS Or My.Computer.FileSystem.GetFileInfo(openPfd.FileName).Extension.Trim().ToUpper() = C_EXTENSION_XLSX Then
                    sProposeFile = openPfd.FileName.Trim()
                Else
                    XtraMessageBox.Show(Me.LookAndFeel, MSG_WRONG_EXCEL_FORMAT, My.Resources.Msg_Title_Alert, _
                          MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return -1
                End If
            End If
        Catch UAE As System.UnauthorizedAccessException
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_ACCESS_DENIED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        Finally
            ' Runs on every exit from the Try, including the early Return statements, so the
            ' dialog is always disposed.
            openPfd.Dispose()
        End Try

        ' Lets the form repaint after the dialog closes, before the import work starts.
        System.Windows.Forms.Application.DoEvents()


        Dim dtSourceTable As DataSet = New DataSet
        'step 2
        ' define the source datatable

        dtSourceTable.Tables.Add(C_TABLE_NAME)
        ' Quantity and unit price are typed Double. The other columns default to String, and all
        ' columns are addressed by name afterwards.
        dtSourceTable.Tables(0).Columns.Add(Lit_ITEM_CODE)
        dtSourceTable.Tables(0).Columns.Add(Lit_Description)
        dtSourceTable.Tables(0).Columns.Add(Lit_QUANTITY, GetType(Double))
        dtSourceTable.Tables(0).Columns.Add(Lit_UOM)
        dtSourceTable.Tables(0).Columns.Add(Lit_UnitPrice, GetType(Double))

        If Not LoadExcelWorksheet(dtSourceTable, sProposeFile) Then
            XtraMessageBox.Show(Me.LookAndFeel, MSG_ERR_IMPORT_FAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End If

        ' The detail dataset gets its schema only when the grid has no data source yet. NewRow
        ' below depends on the detail table already having the expected columns.
        If gc.DataSource Is Nothing Then
            clsNewSalesOrder.FillSalesQuoteDetailScheme(m_dsSalesOrderDetail)
        End If

        ' define scheme for checking 
        Dim dtInvalidRecords As DataSet = New DataSet
        ' Clone copies the schema but no rows, so ImportRow can copy unmatched staging rows into a
        ' table with the same five columns.
        dtInvalidRecords = dtSourceTable.Clone()

        'step 3
        ' remeber the excel table that the record has been count more. Dispose the row at the point of row refresh to grid
        Dim arrGridRecord As ArrayList = New ArrayList
        'define first
        Dim drExcelRow As System.Data.DataRow = Nothing

        'count the amount in datarow
        Dim dblAmount As Double = 0 'Balance Qty * UnitCost
        'count the cal for net amount
        Dim dblDiscountAmount As Double = 0 '(Amount - Discount)
        Dim dblVatAmount As Double = 0 'Tax Amount
        Dim dblNetAmount As Double = 0 'Net Amount
        ' Suspends grid refreshes while rows are added; it must stay paired with EndDataUpdate
        ' after the loop.
        gv.BeginDataUpdate()
        For n As Integer = 0 To dtSourceTable.Tables(0).Rows.Count - 1
            ' GetIndexByKeyValue returns -1 when the code string is not a key in the lookup's
            ' data.
            Dim nFind As Integer = glkItem.Properties.GetIndexByKeyValue(dtSourceTable.Tables(0).Rows(n).Item(Lit_ITEM_CODE).ToString())
            If nFind = -1 Then
                Try
                    dtInvalidRecords.Tables(0).ImportRow(dtSourceTable.Tables(0).Rows(n))
                    ' Unmatched rows are remembered here and removed from the staging table only
                    ' after the loop, because removing them inside the loop would shift the index
                    ' n.
                    arrGridRecord.Add(dtSourceTable.Tables(0).Rows(n))
                Catch ex As IndexOutOfRangeException
                    'when validating with data, this will have no mistake
                End Try

            Else
                ' deal with the grid data and dataset missmatch
                dtSourceTable.Tables(0).Rows(n).Item(Lit_Description) = GetString(glkItem.Properties.View.GetRowCellValue(nFind, Lit_Description))
                ' The lookup's description and UOM overwrite the staged values. The UOM arrives
                ' empty from LoadExcelWorksheet.
                dtSourceTable.Tables(0).Rows(n).Item(Lit_UOM) = GetString(glkItem.Properties.View.GetRowCellValue(nFind, Lit_UOMCODE))

                ' Called with the code and the UOM just taken from the lookup; no value is read
                ' back from it here.
                GetReqdDetails(dtSourceTable.Tables(0).Rows(n).Item(Lit_ITEM_CODE).ToString(), dtSourceTable.Tables(0).Rows(n).Item(Lit_UOM).ToString()) 'CheckItemExist (Input StockCode, Input UnitMeasure) and Set additional component item info 

                'insert new row to grid and dataset
                drExcelRow = m_dsSalesOrderDetail.Tables(0).NewRow()

                'We have to use this due to Oracle can not insert DBNull value
                AddDBNullValueIntoDataRow(drExcelRow)

                ' inialized nessesary data
                drExcelRow.Item(Lit_ITEM_CODE) = dtSourceTable.Tables(0).Rows(n).Item(Lit_ITEM_CODE)
                drExcelRow.Item(Lit_Description) = dtSourceTable.Tables(0).Rows(n).Item(Lit_Description)

                drExcelRow.Item(Lit_UNITPRICE) = dtSourceTable.Tables(0).Rows(n).Item(Lit_UnitPrice)
                drExcelRow.Item(Lit_QUANTITY) = dtSourceTable.Tables(0).Rows(n).Item(Lit_QUANTITY)
                drExcelRow.Item(Lit_UOM) = dtSourceTable.Tables(0).Rows(n).Item(Lit_UOM)

                ' For example, a unit price of 12.5 and a quantity of 4 give 50. Discount and VAT
                ' stay 0 in this method, so Amount and NetAmount are both 50 and VatAmount is 0.
                dblAmount = GetDouble(dtSourceTable.Tables(0).Rows(n).Item(Lit_UnitPrice)) * GetDouble(dtSourceTable.Tables(0).Rows(n).Item(Lit_QUANTITY))

                drExcelRow.Item(Lit_AMOUNT) = dblAmount - dblDiscountAmount + dblVatAmount

                drExcelRow.Item(Lit_NETAMOUNT) = dblAmount - dblDiscountAmount + dblVatAmount

                drExcelRow.Item(Lit_VatAmount) = dblVatAmount

                m_dsSalesOrderDetail.Tables(0).Rows.Add(drExcelRow)

            End If
            ' Pumps pending UI messages after each row so the form stays responsive during long
            ' imports.
            System.Windows.Forms.Application.DoEvents()
        Next
        gv.EndDataUpdate()
        dtSourceTable.AcceptChanges()
        If dtInvalidRecords.Tables(0).Rows.Count > 0 Then
            ' Invalid rows are shown only on Yes, which is the default button. Four columns get
            ' resource captions, while unit price keeps its column name.
            If XtraMessageBox.Show(Me.LookAndFeel, MSG_PROMPT_DISPLAY_INVALID_EXCEL_RECORDS, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                dtInvalidRecords.Tables(0).Columns(Lit_ITEM_CODE).Caption = My.Resources.Col_ItemCode
                dtInvalidRecords.Tables(0).Columns(Lit_Description).Caption = My.Resources.Col_Description
                dtInvalidRecords.Tables(0).Columns(Lit_QUANTITY).Caption = My.Resources.Col_RequestQty
                dtInvalidRecords.Tables(0).Columns(Lit_UOM).Caption = My.Resources.Col_UomCode

                Dim frmReportSub As XtraFrmReportSub = New XtraFrmReportSub()
                frmReportSub.MasterDataset = dtInvalidRecords
                frmReportSub.Text = My.Resources.Msg_ReportTitle_InvalidItemInfoOnPurchaseOrderImportedFromExcel
                frmReportSub.ShowDialog()
                frmReportSub.Dispose()
            End If
        End If

        ' Removes the unmatched rows from the staging table. An IndexOutOfRangeException for a row
        ' is skipped, and the loop moves on.
        For Each row As DataRow In arrGridRecord
            Try
                dtSourceTable.Tables(0).Rows.Remove(row)
            Catch ex As IndexOutOfRangeException
                Continue For
            End Try

        Next

        ' When WARNING_UOM is set, the UOM of every non-deleted detail row is passed to
        ' AddUOMIntoHashTbl, including rows that were there before the import.
        If WARNING_UOM Then
            For Each row As DataRow In m_dsSalesOrderDetail.Tables(0).Rows
                If row.RowState <> DataRowState.Deleted Then
                    AddUOMIntoHashTbl(row(Lit_UOM).ToString())
                End If
            Next
        End If
        CalculateNetAmount()

        gv.Focus()
        gv.ShowEditor()
        ' Return Nothing in an Integer function yields 0, so a successful import returns the same
        ' value as a declined prompt or a failed load.
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns True only when the workbook opened, passed the sheet-name check and was read without
    ''' an exception. Otherwise it shows a message itself and returns False.
    ''' </summary>
    Private Function LoadExcelWorksheet(ByRef dtSource As DataSet, ByVal pathName As String) As Boolean
        Dim dbConn As OleDb.OleDbConnection = Nothing

        Try
            Dim strexten As String = My.Computer.FileSystem.GetFileInfo(pathName).Extension
            Dim strConn As String = String.Empty
            Select Case strexten.ToUpper().Trim()
                Case C_EXTENSION_XLS
                    ' The connection string is a provider prefix, the file path and a version
                    ' suffix, both chosen by extension.
                    strConn = C_CONNECTION_XLS & pathName & C_EXCEL_VERSION
                Case C_EXTENSION_XLSX
                    strConn = C_CONNECTION_XLSX & pathName & C_EXCEL_VERSION_X
                Case Else
                    XtraMessageBox.Show(Me.LookAndFeel, MSG_WRONG_EXCEL_FORMAT, My.Resources.Msg_Title_Alert, _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False

            End Select
            dbConn = New OleDb.OleDbConnection(strConn)
            dbConn.Open()

            'this schema table will give the infomation about the overall schema of the excel work book, "TABLE" will be the flag to discriminatie the right worksheets
            Dim tableSchema As DataTable = dbConn.GetSchema("TABLES")
            Dim bIsMatchSheetname = False

            For tb As Integer = 0 To tableSchema.Rows.Count - 1
                ' The sheet check only gates the import; passing needs any schema table name that,
                ' after trimming and uppercasing, starts with C_SheetName. The rows themselves
                ' come from C_SQL_STATEMENT.
                If tableSchema.Rows(tb).Item("TABLE_NAME").ToString().Trim().ToUpper().StartsWith(C_SheetName) Then
                    bIsMatchSheetname = True
                End If
            Next

            If Not bIsMatchSheetname Then
                XtraMessageBox.Show(Me.LookAndFeel, MSG_ALERT_FOR_WRONG_SHEETNAME, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)
                dbConn.Close()
                Return False
            Else
                ' The adapter opens its own connection from strConn, separate from dbConn.
                Dim cmd As New OleDb.OleDbDataAdapter(C_SQL_STATEMENT, strConn)
                Dim ds As DataSet = New DataSet
                cmd.Fill(ds)

                ' test purpose
                Dim nTraceRow As Integer = 0
                ' Writes the non-empty cells of rows 0 to 4 to the console. With fewer than five
                ' rows the indexing throws, and the outer Catch returns False.
                Do
                    For Each col As DataColumn In ds.Tables(0).Columns
                        If GetString(ds.Tables(0).Rows(nTraceRow).Item(col)).Trim() <> String.Empty Then
                            Console.WriteLine(GetString(ds.Tables(0).Rows(nTraceRow).Item(col)))
                        End If
                    Next
                    nTraceRow = nTraceRow + 1
                Loop While nTraceRow <= 4

                Dim sToDesc As String = String.Empty
                Dim dr As DataRow = Nothing

                Dim bHaveTitle As Boolean = False

                ' Scanning starts at row index 5. Rows are skipped until one contains a cell equal
                ' to C_TitleColumn0 after uppercasing and trimming, and that title row itself is
                ' not imported. For example, a title at index 7 means rows 8 onward are read.
                For I As Integer = 5 To ds.Tables(0).Rows.Count - 1
                    If Not bHaveTitle Then
                        For Each col As DataColumn In ds.Tables(0).Columns
                            If GetString(ds.Tables(0).Rows(I).Item(col)).Trim() <> String.Empty Then
                                If (GetString(ds.Tables(0).Rows(I).Item(col)).ToUpper().Trim().Equals(C_TitleColumn0)) Then
                                    bHaveTitle = True
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        If bHaveTitle Then
                            ' Column 3 is the quantity, and a row is kept only when it is greater
                            ' than 0, so blank, zero or negative quantities are dropped. Columns
                            ' 0, 1 and 2 supply the code, description and unit price.
                            If GetDouble(ds.Tables(0).Rows(I).Item(3)) > CDbl(0) Then
                                dr = dtSource.Tables(0).NewRow()
                                dr(Lit_ITEM_CODE) = GetString(ds.Tables(0).Rows(I).Item(0)).Trim()
                                dr(Lit_Description) = GetString(ds.Tables(0).Rows(I).Item(1)).Trim()
                                dr(Lit_UnitPrice) = GetDouble(ds.Tables(0).Rows(I).Item(2))
                                dr(Lit_QUANTITY) = GetDouble(ds.Tables(0).Rows(I).Item(3))
                                ' Left empty because LoadFromExcel fills the UOM from the item
                                ' lookup.
                                dr(Lit_UOM) = String.Empty
                                dtSource.Tables(0).Rows.Add(dr)
                            End If
                        End If
                    End If
                Next

                dbConn.Close()

            End If
        Catch ex As Exception
            ' On any failure the connection is closed if it was created, and the exception text is
            ' shown. The caller then also shows its own import-failure message.
            If dbConn IsNot Nothing Then
                dbConn.Close()
            End If
            XtraMessageBox.Show(Me.LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

#End Region

    ''' <summary>
    ''' The delegate has the standard (sender, EventArgs) event-handler signature.
    ''' </summary>
    Public Delegate Sub InvokeHandleLookup(ByVal sender As Object, ByVal e As EventArgs)

End Class

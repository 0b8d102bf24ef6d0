' Converts a purchase-order line's price to the chosen currency, lets the user add an extra
' description to the focused line, restores the search dock layout, and imports order lines from
' an Excel workbook. The import runs from cmdLoadPOExcel_Click into LoadFromExcel, which picks the
' file and has ReadExcelFileIntoDataset copy Sheet1 rows into a temporary TEMP table. Each item
' code is then matched against the glkItem lookup. Matched rows become new rows in
' m_dsPurchaseOrderDetail, with description and unit of measure taken from the lookup. Unmatched
' rows can be shown in a report form and are then dropped from the temporary table.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ConvertRowPriceToSellingCurrency(ByVal intRowHandle As Integer)
        ' Invalid handles are ignored. A valid row's DataRow is passed on with the currency code
        ' currently in glkCurrency.
        If gv.IsValidRowHandle(intRowHandle) Then
            SalesComm.ConvertPriceToSellingCurrency(_DBSetting, glkCurrency.EditValue.ToString, gv.GetDataRow(intRowHandle), _CompanyCode, _UserStaffCode)
        End If
    End Sub

    Private Sub RepMoreDesc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepMoreDesc.Click
        ' Only acts when a row has focus. The current ITEM_DESCRIPTION is handed to AddMoreDesc as
        ' the previous text.
        If gv.IsValidRowHandle(gv.FocusedRowHandle) Then
            Dim objResultAddMoreDesc As New clsResultAddMoreDesc
            objResultAddMoreDesc.strPreviousDesc = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, "ITEM_DESCRIPTION"))
            objResultAddMoreDesc = AddMoreDesc(objResultAddMoreDesc)
            ' A cancelled dialog leaves OTHER_DESCRIPTION1 untouched.
            If Not objResultAddMoreDesc.Canceled Then
                gv.SetRowCellValue(gv.FocusedRowHandle, "OTHER_DESCRIPTION1", objResultAddMoreDesc.strMoreDesc)
            End If
        End If
    End Sub

    Private Sub DockManager1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles DockManager1.Load
        ' The saved layout is looked up by form name, user ID and staff code, so each user keeps
        ' their own arrangement of the search panel.
        RestoreLayoutFromXml(DockPanelSearch, Me.Name, _ClientInfo.UserID, _UserStaffCode)
    End Sub


#Region "Load From Excel"

    Private Sub cmdLoadPOExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLoadPOExcel.Click
        ' The wait cursor covers the whole import, including its dialogs, and is reset whatever
        ' LoadFromExcel returns.
        Cursor = Cursors.WaitCursor
        LoadFromExcel()

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns -1 when the file dialog is not confirmed with OK or the extension is not .xls or
    ''' .xlsx. It returns 0 when the user declines at the first prompt, when reading fails, and
    ''' after a completed import.
    ''' </summary>
    Protected Function LoadFromExcel() As Integer
        Dim strFileName As String = String.Empty
        Dim ofdExcel As OpenFileDialog
        Dim drSO As DataRow
        Dim intResult As DialogResult

        ' Confirmation is only asked when the grid already holds lines. Answering No returns 0
        ' before any file is chosen.
        If gv.RowCount > 0 Then
            If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PO_DELETE_LINE_ITEMS, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Return 0
            End If
        End If

        ofdExcel = New OpenFileDialog
        ofdExcel.Multiselect = False

        intResult = ofdExcel.ShowDialog

        If intResult <> Windows.Forms.DialogResult.OK Then
            Return -1
        End If
        strFileName = String.Empty

        Try
            If ofdExcel.FileName.Trim <> String.Empty Then
                ' The extension check is case-insensitive, so "Order.XLSX" and "order.xls" both
                ' pass.
                If FileIO.FileSystem.GetFileInfo(ofdExcel.FileName).Extension.Trim.ToUpper = ".XLS" Or FileIO.FileSystem.GetFileInfo(ofdExcel.FileName).Extension.Trim.ToUpper = ".XLSX" Then
                    strFileName = ofdExcel.FileName.Trim
                Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_XlsFileTypeIsRequired, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return -1
                End If
            End If
        Catch ex As UnauthorizedAccessException
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_ACCESS_DENIED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The dialog is disposed whether or not the extension check returned early or threw.
            ofdExcel.Dispose()
        End Try

        Application.DoEvents()

        ' TEMP holds the raw sheet rows. Only quantity and price are typed as Double, so they can
        ' be multiplied directly.
        Dim dsTemp As New DataSet
        dsTemp.Tables.Add("TEMP")
        dsTemp.Tables(0).Columns.Add("ITEM_CODE")
        dsTemp.Tables(0).Columns.Add("ITEM_DESCRIPTION")
        dsTemp.Tables(0).Columns.Add("ORDER_QUANTITY", GetType(System.Double))
        dsTemp.Tables(0).Columns.Add("ITEM_UOM_CODE")
        dsTemp.Tables(0).Columns.Add("UNIT_PRICE", GetType(System.Double))

        If Not ReadExcelFileIntoDataset(dsTemp, strFileName) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ReadExcel_ERR, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End If

        ' Builds the detail table's columns when the grid has no data source yet, so NewRow below
        ' has a schema to work from.
        If gc.DataSource Is Nothing Then
            FillPurchaseOrderDetailScheme(Me.m_dsPurchaseOrderDetail)
        End If


        Dim m_dsSOTree As New DataSet
        ' Clone copies TEMP's columns but none of its rows. It collects the rows whose item code
        ' is not in the lookup.
        m_dsSOTree = dsTemp.Clone

        Dim arrExcessSOTreeRowsToRemove As New ArrayList
        drSO = Nothing

        Dim dblTmpLineSubTotal As Double
        Dim dblTmpLineNetAdd As Double
        Dim dblTmpLineNetLess As Double

        dblTmpLineSubTotal = 0
        dblTmpLineNetAdd = 0
        dblTmpLineNetLess = 0

        ' Suspends grid refreshes while rows are added to the bound table. EndDataUpdate after the
        ' loop shows them all at once.
        gv.BeginDataUpdate()

        Dim i As Integer
        Dim intGridLookupIdex As Integer
        For i = 0 To dsTemp.Tables(0).Rows.Count - 1
            intGridLookupIdex = glkItem.Properties.GetIndexByKeyValue(dsTemp.Tables(0).Rows(i)("ITEM_CODE").ToString)
            ' GetIndexByKeyValue returns -1 when the code is not in the lookup. Such rows are
            ' copied for the report and remembered for removal from TEMP after the loop.
            If intGridLookupIdex = -1 Then
                Try
                    m_dsSOTree.Tables(0).ImportRow(dsTemp.Tables(0).Rows(i))
                    arrExcessSOTreeRowsToRemove.Add(dsTemp.Tables(0).Rows(i))
                Catch ex As System.IndexOutOfRangeException
                End Try
            Else
                ' For a known code, the description and unit of measure read from the lookup
                ' replace what the sheet supplied.
                dsTemp.Tables(0).Rows(i)("ITEM_DESCRIPTION") = GetString(glkItem.Properties.View.GetRowCellValue(intGridLookupIdex, "ITEM_DESCRIPTION"))
                dsTemp.Tables(0).Rows(i)("ITEM_UOM_CODE") = GetString(glkItem.Properties.View.GetRowCellValue(intGridLookupIdex, "ITEM_UOM_CODE"))
                GetPurchasePrice(dsTemp.Tables(0).Rows(i)("ITEM_CODE").ToString, dsTemp.Tables(0).Rows(i)("ITEM_UOM_CODE").ToString)

                drSO = m_dsPurchaseOrderDetail.Tables(0).NewRow()
                ' Fills the new row with DBNull before the imported fields are set.
                AddDBNullValueIntoDataRow(drSO)

                drSO("ITEM_CODE") = dsTemp.Tables(0).Rows(i)("ITEM_CODE")
                drSO("ITEM_DESCRIPTION") = dsTemp.Tables(0).Rows(i)("ITEM_DESCRIPTION")
                drSO("ITEM_UOM_CODE") = dsTemp.Tables(0).Rows(i)("ITEM_UOM_CODE")
                drSO("ITEM_UNIT_PRICE") = dsTemp.Tables(0).Rows(i)("UNIT_PRICE")
                drSO("ITEM_ORDERED_QUANTITY") = dsTemp.Tables(0).Rows(i)("ORDER_QUANTITY")

                ' NetLess and NetAdd stay at 0 here, so both amounts equal price times quantity;
                ' for example, a price of 2.5 and a quantity of 4 gives 10.
                dblTmpLineSubTotal = GetDouble(dsTemp.Tables(0).Rows(i)("UNIT_PRICE")) * GetDouble(dsTemp.Tables(0).Rows(i)("ORDER_QUANTITY"))
                drSO("ITEM_LINE_AMOUNT") = dblTmpLineSubTotal - dblTmpLineNetLess + dblTmpLineNetAdd
                drSO("ITEM_NET_AMOUNT") = dblTmpLineSubTotal - dblTmpLineNetLess + dblTmpLineNetAdd

                m_dsPurchaseOrderDetail.Tables(0).Rows.Add(drSO)
            End If

            Application.DoEvents()
        Next

        gv.EndDataUpdate()

        dsTemp.AcceptChanges()

        ' Asks only when at least one code was unmatched. Yes shows those rows in XtraFrmReportSub
        ' with localized column captions.
        If m_dsSOTree.Tables(0).Rows.Count > 0 Then

            If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ImportExcelWithInvalidItemCode, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                m_dsSOTree.Tables(0).Columns("ITEM_CODE").Caption = My.Resources.var_Lbl_Item
                m_dsSOTree.Tables(0).Columns("ITEM_DESCRIPTION").Caption = My.Resources.var_Lbl_Description
                m_dsSOTree.Tables(0).Columns("ORDER_QUANTITY").Caption = My.Resources.var_Lbl_Quantity
                m_dsSOTree.Tables(0).Columns("UNIT_PRICE").Caption = My.Resources.var_Lbl_Price

                Dim frmFR As New XtraFrmReportSub
                frmFR.MasterDataset = m_dsSOTree
                frmFR.Text = My.Resources.MsgInvalidItemCode
                frmFR.ShowDialog()
                frmFR.Dispose()
            End If
        End If

        ' delete rows with invalid item code
        For Each drRemove As DataRow In arrExcessSOTreeRowsToRemove
            Try
                dsTemp.Tables(0).Rows.Remove(drRemove)
            Catch ex As System.IndexOutOfRangeException
            End Try
        Next

        If _bolEnabledUOM Then
            ' Deleted rows are skipped because reading a field of a deleted DataRow throws in
            ' ADO.NET.
            For Each drItem As DataRow In m_dsPurchaseOrderDetail.Tables(0).Rows
                If Not drItem.RowState = DataRowState.Deleted Then
                    AddUOMIntoHashTbl(drItem("ITEM_UOM_CODE").ToString)
                End If
            Next
        End If

        ' Runs once, after every imported row is in the detail table.
        CalculateNetAmount()

        gv.Focus()
        gv.ShowEditor()

        Return 0
    End Function

#Region "Read From Excel File to Dataset"
    ''' <summary>
    ''' Returns True only when Sheet1 was read to the end. Every failure shows a message, closes the
    ''' connection if it was opened, and returns False.
    ''' </summary>
    Private Function ReadExcelFileIntoDataset(ByRef objDataSet As DataSet, ByVal objCSVFileName As String) As Boolean
        Dim drItem As DataRow
        Dim xlConn As OleDbConnection = Nothing
        Try

            Dim strExcelDBName As String = FileIO.FileSystem.GetFileInfo(objCSVFileName).Extension
            Dim strConnXls As String = String.Empty
            ' .xls files open through the Jet 4.0 provider and .xlsx files through ACE 12.0. Any
            ' other extension stops with a message.
            Select Case strExcelDBName.ToUpper.Trim
                Case ".XLS"
                    strConnXls = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & objCSVFileName & ";Extended Properties=Excel 8.0;"
                Case ".XLSX"
                    strConnXls = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & objCSVFileName & ";Extended Properties=Excel 12.0;"
                Case Else
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_XlsFileDoesNotExist, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
            End Select

            xlConn = New OleDbConnection(strConnXls)
            xlConn.Open()
            'Read Datasource from Excel file
            Dim tblSOHeader As DataTable

            ' The "Tables" schema lists the workbook's sheets. A sheet counts as present if any
            ' name starts with SHEET1, in any case.
            tblSOHeader = xlConn.GetSchema("Tables")

            Dim blnSheetExist As Boolean = False
            Dim intTableIndex As Integer
            For intTableIndex = 0 To tblSOHeader.Rows.Count - 1
                If tblSOHeader.Rows(intTableIndex)!TABLE_NAME.ToString.Trim.ToUpper.StartsWith("SHEET1") Then
                    blnSheetExist = True
                End If
            Next

            If Not blnSheetExist Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SheetDoesNotExist, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)
                xlConn.Close()
                Return False
            End If

            Dim DaXlsFile As New OleDbDataAdapter("select * from [Sheet1$]", strConnXls)
            Dim dsDataSource As New DataSet
            ' Fill reads the whole of Sheet1 into dsDataSource.Tables(0), whatever the schema
            ' check matched.
            DaXlsFile.Fill(dsDataSource)

            Dim rowIndex As Integer
            ' The first five rows (indexes 0 to 4) are only written to the console. Their
            ' non-blank cells are never imported.
            For rowIndex = 0 To 4
                For Each dc As DataColumn In dsDataSource.Tables(0).Columns
                    If Not GetString(dsDataSource.Tables(0).Rows(rowIndex)(dc)).Trim = String.Empty Then
                        Console.WriteLine(GetString(dsDataSource.Tables(0).Rows(rowIndex)(dc)))
                    End If
                Next
            Next

            Dim strHeader As String

            Dim i As Integer

            strHeader = String.Empty

            drItem = Nothing
            Dim iscodeexist As Boolean = False
            ' Scanning starts at row index 5. Rows are searched cell by cell until one reads
            ' "ITEMCODE" after trimming and upper-casing. That header row itself is not imported;
            ' data starts on the next row.
            For i = 5 To dsDataSource.Tables(0).Rows.Count - 1
                If iscodeexist = False Then
                    For Each dc As DataColumn In dsDataSource.Tables(0).Columns

                        If Not GetString(dsDataSource.Tables(0).Rows(i)(dc)).Trim = String.Empty Then
                            If GetString(dsDataSource.Tables(0).Rows(i)(dc)).ToUpper.Trim.Equals("ITEMCODE") Then
                                iscodeexist = True
                                Exit For
                            End If
                        End If
                    Next

                ElseIf iscodeexist = True Then
                    ' After the header, a row is imported only when column 3 (price) is above
                    ' zero. Columns 0 to 3 are taken as code, description, quantity and price. A
                    ' row with price 0 or blank is skipped.
                    If GetDouble(dsDataSource.Tables(0).Rows(i)(3)) > 0 Then
                        drItem = objDataSet.Tables(0).NewRow
                        drItem("ITEM_CODE") = GetString(dsDataSource.Tables(0).Rows(i)(0)).Trim
                        drItem("ITEM_DESCRIPTION") = GetString(dsDataSource.Tables(0).Rows(i)(1)).Trim
                        drItem("ORDER_QUANTITY") = GetDouble(dsDataSource.Tables(0).Rows(i)(2))
                        drItem("UNIT_PRICE") = GetDouble(dsDataSource.Tables(0).Rows(i)(3))
                        ' The unit of measure is left empty here and filled from the item lookup
                        ' in LoadFromExcel.
                        drItem("ITEM_UOM_CODE") = String.Empty
                        objDataSet.Tables(0).Rows.Add(drItem)
                    End If

                End If

            Next

            xlConn.Close()

        Catch ex As Exception
            If xlConn IsNot Nothing Then
                xlConn.Close()
            End If
            ' Any exception while opening or reading the workbook is shown with its own message
            ' text.
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        Return True
    End Function

#End Region


#End Region

End Class

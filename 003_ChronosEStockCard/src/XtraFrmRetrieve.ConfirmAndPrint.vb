' Confirms an outbound stock movement for the rows in the stock result grid and turns each
' confirmed row into a label print job. The confirm button picks the source data set, either the
' multi-scan result or the search result, and hands it to FormatComboboxStock. That method filters
' rows that have quantity and sends a copy to clsOUT.InsertOUTTransaction between commit and
' rollback commands on the shared Global_DBOps connection. On success it reduces or removes each
' grid row. For each such row, AppendLabelForPrint merges item master data, row values and
' operation settings into one value list, stores it in m_arrLabelForPrint and may print it at
' once. The reprint button replays that stored list.
Imports Chronos.EStockCard.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rows of extra operation columns, each with COLUMN_NAME, COLUMN_TYPE, OPERATION_CODE and
    ''' SHOW_OPERATION_CODE. They are sent with the insert as dsAddInfo and copied into every
    ''' label's values.
    ''' </summary>
    Private m_dsStock As DataSet
    Private m_ResultStock As SearchOUTResult
    ''' <summary>
    ''' Label jobs of type clsPrintLabelInfo for the latest confirm. FormatComboboxStock clears the
    ''' list just before its insert and AppendLabelForPrint fills it; cmdReprint_Click replays it.
    ''' </summary>
    Private m_arrLabelForPrint As ArrayList
    ''' <summary>
    ''' Set to the stock grid control and its DataView each time a confirm reaches the insert step.
    ''' </summary>
    Private m_GridCtrlStockResult As DevExpress.XtraGrid.GridControl
    Private m_DVStockResult As DataView
    ''' <summary>
    ''' Advanced search criteria, passed unchanged to the insert as dsAdvancedSearchInfo.
    ''' </summary>
    Private m_dsAdvancedStock As DataSet

    ''' <summary>
    ''' Runs the whole OUT confirm: validates the rows, inserts the transaction, commits or rolls
    ''' back, shows the result message, then updates the grid rows and queues their labels. Each
    ''' branch resets the cursor before it leaves. The data set parameter is never reassigned, so
    ''' passing it ByRef has no effect here.
    ''' </summary>
    Private Sub FormatComboboxStock(ByRef dsSearchResult As DataSet)

        Me.Cursor = Cursors.WaitCursor

        ' An empty or missing data set shows the "no stock to confirm" message and puts focus on
        ' the CHK_ALL cell of the first grid row.
        If Not dsSearchResult Is Nothing AndAlso dsSearchResult.Tables.Count > 0 AndAlso dsSearchResult.Tables(0).Rows.Count > 0 Then
            ' Select returns references to the rows in TBL_STOCK, not copies. The later quantity
            ' edits and removals therefore change the table behind the grid.
            Dim arrRows As DataRow() = dsSearchResult.Tables(TBL_STOCK).Select("TOTAL_QTY > 0 OR AVAILABLE_QTY > 0")
            If arrRows.Length > 0 Then
                Dim dtbIns As DataTable = Nothing
                Dim clsOUT As clsOUT = Nothing
                Dim oraCmd As SqlClient.SqlCommand = Nothing

                dtbIns = New DataTable

                ' Clone copies only the TBL_CONFIRM columns, not its rows. The rename sets the
                ' name of the table that goes into dsRetrieveList.
                dtbIns = dsSearchResult.Tables(TBL_CONFIRM).Clone
                dtbIns.TableName = TBL_OUTCONFIRMDETAIL

                For Each row As DataRow In arrRows
                    ' Rows can pass the filter on AVAILABLE_QTY alone. If any of them has a
                    ' rounded TOTAL_QTY of zero or less, the whole method ends here with no
                    ' message, no insert and the label list left as it was.
                    If Math.Round(CDbl(row("TOTAL_QTY")), Global_AllowedDecimal) > 0 Then
                        dtbIns.ImportRow(row)
                        row = Nothing
                    Else
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                Next

                ' The list is cleared before the insert result is known, so a failed insert leaves
                ' nothing for the reprint button.
                m_arrLabelForPrint.Clear()
                m_GridCtrlStockResult = Nothing

                ' A non-blank default OUT operation setting overwrites OPERATION_CODE on only the
                ' first row flagged SHOW_OPERATION_CODE='Y'. That value then reaches both the
                ' insert and every label.
                If My.Settings.Default_OUT_OPE.ToString.Trim <> String.Empty Then
                    Dim frows As DataRow() = m_dsStock.Tables(0).Select("SHOW_OPERATION_CODE='Y'")
                    If frows.Length > 0 Then
                        frows(0)("OPERATION_CODE") = My.MySettings.Default.Default_OUT_OPE
                    End If
                End If

                clsOUT = New clsOUT

                Dim objOUTCheckStockInfoList As New OUTConfirmInfo
                objOUTCheckStockInfoList.strUser = Global_LogOnUser.UserID
                objOUTCheckStockInfoList.dsAddInfo = m_dsStock
                objOUTCheckStockInfoList.dsAdvancedSearchInfo = m_dsAdvancedStock
                ' A copy is added, so disposing dtbIns a few lines below leaves the request's
                ' table usable.
                objOUTCheckStockInfoList.dsRetrieveList.Tables.Add(dtbIns.Copy)

                objOUTCheckStockInfoList.intCompanyID = Global_CompanyID
                objOUTCheckStockInfoList.intAllowedDecimal = Global_AllowedDecimal

                dtbIns.Dispose()
                dtbIns = Nothing

                m_GridCtrlStockResult = GridControlStock
                m_DVStockResult = GridControlStock.DataSource

                Global_DBOps.OpenDB()
                oraCmd = New SqlClient.SqlCommand

                oraCmd.Connection = Global_DBOps.DBConnection
                oraCmd.CommandType = CommandType.Text
                ' Sent as plain text on the Global_DBOps connection before the insert. The insert
                ' receives the same Global_DBOps, and the commit or rollback text commands below
                ' are sent on that connection afterwards.
                oraCmd.CommandText = "set transaction use rollback segment rbs_stockcard"
                oraCmd.ExecuteNonQuery()

                Dim rtnStockConfirmOUT As OUTConfirmResult = clsOUT.InsertOUTTransaction(objOUTCheckStockInfoList, Global_DBOps)

                If Not rtnStockConfirmOUT Is Nothing Then
                    ' Any negative intRet rolls back and any zero or positive value commits. The
                    ' connection is closed in both cases before any message is shown.
                    If rtnStockConfirmOUT.intRet < 0 Then
                        oraCmd.CommandText = "rollback"
                        oraCmd.ExecuteNonQuery()
                        oraCmd.Dispose()
                        oraCmd = Nothing
                        Global_DBOps.CloseDB()
                    Else
                        oraCmd.CommandText = "commit"
                        oraCmd.ExecuteNonQuery()
                        oraCmd.Dispose()
                        oraCmd = Nothing
                        Global_DBOps.CloseDB()
                    End If

                    ' Zero shows the success message. -1 shows the server's own strMsg, and -3 to
                    ' -10 each map to a fixed resource message. -2 and any value not listed show
                    ' nothing.
                    Select Case rtnStockConfirmOUT.intRet
                        Case 0
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_IN_INSERT_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Case -1
                            XtraMessageBox.Show(Me.LookAndFeel, rtnStockConfirmOUT.strMsg, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -2
                        Case -3
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_NO_SERIAL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -4
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_SERIAL_NO_EXIST, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -5
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_STOCK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -6
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_INV, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -7
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_INV_DETAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -8
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_MOVEMENT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -9
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_ITEM_LIMIT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Case -10
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_RC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Select
                    ' On failure nothing in the grid is changed and no label is built.
                    If rtnStockConfirmOUT.intRet < 0 Then
                        Me.Cursor = Cursors.Default
                        clsOUT = Nothing
                        objOUTCheckStockInfoList = Nothing
                        Exit Sub
                    Else
                        ' Subtracts the shipped quantity from each row and queues its label.
                        For Each rowSearchCriteria As DataRow In arrRows
                            Dim dblInputQty As Double = GetDouble(rowSearchCriteria("INPUT_QTY"))
                            ' INPUT_QTY is converted into the item's own unit when the units
                            ' differ, compared trimmed and case-insensitively. For example, 24 in
                            ' a unit whose ratio to the item unit is 12 gives 24 / 12 = 2.
                            If Not rowSearchCriteria("INPUT_UOM").ToString.Trim.ToUpper.Equals(rowSearchCriteria("ITEM_UOM").ToString.Trim.ToUpper) Then
                                Dim dblUOMRatio As Double = GetItemUOMRatio(Global_DBOps.DBConnection, rowSearchCriteria("INPUT_UOM").ToString, rowSearchCriteria("ITEM_UOM").ToString, rowSearchCriteria("ITEM_CD").ToString, Global_CompanyID, True)
                                dblInputQty = dblInputQty / dblUOMRatio
                            End If
                            ' Both sides are rounded to Global_AllowedDecimal before comparing.
                            ' With TOTAL_QTY 10, an input of 2 leaves 8, so the row stays with
                            ' TOTAL_QTY 8. An input of 10 or more gives 0 or less, so the row is
                            ' zeroed and removed.
                            If Math.Round(CDbl(rowSearchCriteria("TOTAL_QTY")), Global_AllowedDecimal) - Math.Round(dblInputQty, Global_AllowedDecimal) <= 0 Then
                                rowSearchCriteria("TOTAL_QTY") = FormatNumber(0, Global_AllowedDecimal)
                                ' The label is built before the row is removed, while its values
                                ' can still be read.
                                AppendLabelForPrint(rowSearchCriteria, dsSearchResult)
                                dsSearchResult.Tables(TBL_STOCK).Rows.Remove(rowSearchCriteria)
                            Else
                                rowSearchCriteria("TOTAL_QTY") = FormatNumber(CDbl(rowSearchCriteria("TOTAL_QTY")) - dblInputQty, Global_AllowedDecimal)
                                ' The label is built after TOTAL_QTY is reduced but before
                                ' AVAILABLE_QTY is zeroed. It therefore carries the remaining
                                ' total and the original available quantity.
                                AppendLabelForPrint(rowSearchCriteria, dsSearchResult)
                                rowSearchCriteria("AVAILABLE_QTY") = FormatNumber(0, Global_AllowedDecimal)

                                ' LoadDataRow with acceptChanges True updates the row that has a
                                ' matching primary key. If TBL_STOCK has no primary key, it
                                ' appends the values as a new row.
                                dsSearchResult.Tables(TBL_STOCK).LoadDataRow(rowSearchCriteria.ItemArray, True)
                            End If
                            rowSearchCriteria = Nothing
                        Next
                    End If
                Else
                    ' A null result from the insert is rolled back with no message to the user.
                    oraCmd.CommandText = "rollback"
                    oraCmd.ExecuteNonQuery()
                    oraCmd.Dispose()
                    oraCmd = Nothing
                    Global_DBOps.CloseDB()
                End If
                ' Accepting changes on the grid's DataView table turns the edits and removals
                ' above into the unchanged state.
                If Not GridViewStockResult.DataSource Is Nothing AndAlso TypeOf GridViewStockResult.DataSource Is DataView Then
                    CType(GridViewStockResult.DataSource, DataView).Table.AcceptChanges()
                End If

                clsOUT = Nothing
                objOUTCheckStockInfoList = Nothing
                Me.Cursor = Cursors.Default
            Else
                ' Rows were present but none had quantity. The message is shown and focus moves to
                ' the STOCK_TRN_TYPE cell of the first grid row.
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_NO_STOCK_OUT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                If GridViewStockResult.RowCount > 0 Then
                    GridViewStockResult.SelectCell(0, GridViewStockResult.Columns("STOCK_TRN_TYPE"))
                    GridViewStockResult.ShowEditor()
                End If
            End If
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_OUT_NO_STOCK_CONFIRM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            If GridViewStockResult.RowCount > 0 Then
                GridViewStockResult.SelectCell(0, GridViewStockResult.Columns("CHK_ALL"))
                GridViewStockResult.ShowEditor()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Confirm button handler. It does nothing when the grid has no rows.
    ''' </summary>
    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click

        '*
        '* Process OUT action
        '*
        If GridViewStockResult.RowCount = 0 Then
            Return
        End If

        ' In serial scan mode the scanned result is confirmed, and the scan helper is then reset
        ' and reinitialised whatever the outcome was.
        If m_SerialScanMode Then
            FormatComboboxStock(CMultipleScanStock.OUTStockResult)
            CMultipleScanStock.Reset()
            CMultipleScanStock.InitControl()
        Else
            FormatComboboxStock(m_SearchStockOutResult.m_ReturnDataSet)
        End If

    End Sub

    ''' <summary>
    ''' Prints one label job. This method opens and closes the shared connection itself, so it works
    ''' after FormatComboboxStock has already closed it.
    ''' </summary>
    Private Sub PrintOUTStockDirectly(ByVal objPrintInfo As clsPrintLabelInfo)
        Dim objPrint As New clsLabelPrintingEngine

        Global_DBOps.OpenDB()
        ' Each failure status shows its own resource message, resets the cursor, closes the
        ' connection and returns.
        Select Case objPrint.PrintLabelByName(Global_DBOps, objPrintInfo)
            Case clsLabelPrintingEngine.PrintStatus.DefaultPrinterNotFound
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.InvalidLabelName
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_LABEL_NAME, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.InvalidPrinter
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_INVALID_PRINTER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.LabelFormatRecordEmpty
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.NoRelationForLabel
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_LABEL_FOR_OPERATION, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.PrinterNotFound
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINTER_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.PrintLabelInfoIsEmpty
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_PRINT_LABEL_INFO_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.PrintValueListIsEmpty
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_NO_INFO_FOR_PRINT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
            Case clsLabelPrintingEngine.PrintStatus.RPCServerNotOn
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_TOOLS_REMOTE_PRINT_DOWN, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                Global_DBOps.CloseDB()
                objPrint = Nothing
                Exit Sub
        End Select

        ' Any status not listed above, including success, ends here with no message.
        objPrint = Nothing
        Global_DBOps.CloseDB()
    End Sub

    ''' <summary>
    ''' Builds the print value list for one confirmed row and queues it. Because
    ''' NameValueCollection.Set replaces an existing key, sources later in the method override
    ''' earlier ones in this order: item master, then row columns, then operation settings, then
    ''' print date and print user.
    ''' </summary>
    Private Sub AppendLabelForPrint(ByVal rowSearchCriteria As DataRow, ByRef ds As DataSet)

        Dim valueList As Specialized.NameValueCollection
        valueList = New Specialized.NameValueCollection
        Dim rowItem As DataRow = Nothing

        ' Only non-blank item master values are added, so a blank master field never hides a value
        ' from the sources added after it.
        rowItem = LookupItem(Global_DBOps, Global_CompanyID, rowSearchCriteria("ITEM_CD").ToString.Trim, True)

        If Not rowItem Is Nothing Then
            Dim colItem As DataColumn
            For Each colItem In rowItem.Table.Columns
                If Not rowItem(colItem).ToString.Trim = String.Empty Then
                    valueList.Set(colItem.ColumnName, rowItem(colItem).ToString)
                End If
                colItem = Nothing
            Next
        End If

        ' Walks the TBL_CONFIRM column names, matching them in upper case against the
        ' SrchCriteriaCd names. SHIP_DATE and RECV_DATE are reformatted to Global_DateFormat when
        ' they parse as dates and are kept as raw text otherwise.
        For Each col As DataColumn In ds.Tables(TBL_CONFIRM).Columns
            Select Case col.ColumnName.ToUpper
                Case SrchCriteriaCd.SHIP_DATE.ToString, SrchCriteriaCd.RECV_DATE.ToString
                    If IsDate(rowSearchCriteria(col).ToString) Then
                        valueList.Set(col.ColumnName, Format(CDate(rowSearchCriteria(col).ToString), Global_DateFormat))
                    Else
                        valueList.Set(col.ColumnName, rowSearchCriteria(col).ToString)
                    End If
                ' DELIVERY_DATE is stored under the key INPUT_DELIVERY_DATE, so it never
                ' overwrites an item master value named DELIVERY_DATE.
                Case SrchCriteriaCd.DELIVERY_DATE.ToString
                    If IsDate(rowSearchCriteria(col).ToString) Then
                        valueList.Set("INPUT_DELIVERY_DATE", Format(CDate(rowSearchCriteria(col).ToString), Global_DateFormat))
                    Else
                        valueList.Set("INPUT_DELIVERY_DATE", rowSearchCriteria(col).ToString)
                    End If
                Case Else
                    valueList.Set(col.ColumnName, rowSearchCriteria(col).ToString)
            End Select
            col = Nothing
        Next

        ' Deleted rows and rows with a blank OPERATION_CODE are skipped. COLUMN_TYPE "A" passes
        ' the code through GetString, and "D" formats it as a date when it parses. Any other type
        ' stores the raw text under COLUMN_NAME.
        If Not m_dsStock Is Nothing AndAlso Not m_dsStock.Tables.Count = 0 AndAlso Not m_dsStock.Tables(0).Rows.Count = 0 Then
            For Each objStockRow As DataRow In m_dsStock.Tables(0).Rows
                If Not objStockRow.RowState = DataRowState.Deleted Then
                    If Not objStockRow("OPERATION_CODE").ToString.Trim = String.Empty Then
                        Dim strColType As String = objStockRow("COLUMN_TYPE").ToString
                        Select Case strColType
                            Case "A"
                                valueList.Set(objStockRow("COLUMN_NAME").ToString, GetString(objStockRow("OPERATION_CODE").ToString))
                            Case "D"
                                If IsDate(objStockRow("OPERATION_CODE").ToString) Then
                                    valueList.Set(objStockRow("COLUMN_NAME").ToString, Format(CDate(objStockRow("OPERATION_CODE").ToString), Global_DateFormat))
                                Else
                                    valueList.Set(objStockRow("COLUMN_NAME").ToString, objStockRow("OPERATION_CODE").ToString)
                                End If
                            Case Else
                                valueList.Set(objStockRow("COLUMN_NAME").ToString, objStockRow("OPERATION_CODE").ToString)
                        End Select
                    End If
                End If
                objStockRow = Nothing
            Next
        End If

        ' Print date and user are set last, so no other source can override them.
        valueList.Set(PrintCriteria.PRINT_DATE.ToString, Format(Now, Global_DateTimeFormat))
        valueList.Set(PrintCriteria.PRINT_USER.ToString, Global_LogOnUser.UserName)

        Dim objPrintInfo As New clsPrintLabelInfo

        objPrintInfo.intCompanyID = Global_CompanyID
        objPrintInfo.strOperation = "OUT"
        objPrintInfo.PreviewOnly = False
        objPrintInfo.PrintValue = valueList

        ' The list is created on first use if needed.
        If m_arrLabelForPrint Is Nothing Then
            m_arrLabelForPrint = New ArrayList
        End If

        m_arrLabelForPrint.Add(objPrintInfo)

        ' With direct printing on, each label prints as soon as it is built. Otherwise it only
        ' waits in the list for the reprint button.
        If Global_IsPrintDirectly = True Then
            PrintOUTStockDirectly(objPrintInfo)
        End If

        objPrintInfo = Nothing
        valueList = Nothing

    End Sub

    ''' <summary>
    ''' Prints every queued label in order through PrintOUTStockDirectly, whatever
    ''' Global_IsPrintDirectly is set to. When the list is missing or empty, the click does nothing.
    ''' </summary>
    Private Sub cmdReprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReprint.Click
        If Not m_arrLabelForPrint Is Nothing AndAlso m_arrLabelForPrint.Count > 0 Then
            Dim objPrint As New clsLabelPrintingEngine
            For i As Integer = 0 To m_arrLabelForPrint.Count - 1

                Dim objPrintInfo As clsPrintLabelInfo = CType(m_arrLabelForPrint(i), clsPrintLabelInfo)

                PrintOUTStockDirectly(objPrintInfo)

                objPrintInfo = Nothing
            Next
            objPrint = Nothing
        End If
    End Sub

End Class

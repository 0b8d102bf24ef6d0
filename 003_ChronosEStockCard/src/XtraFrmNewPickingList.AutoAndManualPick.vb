' Checks the picking grid and fills it with allocated stock, either automatically or through a
' manual stock search. Auto pick commits the pending cell edit and validates the grid. It then
' sends each row that has an item code to clsOUT.ProposedLocationAndSerialNo, deletes rows with
' status OB, and merges the returned proposals into a fresh copy of the grid's table. Manual pick
' validates the same way, opens XtraFrmNewSearchStock for one row, and merges the chosen stock
' through the same routine with the not-found warning turned off. Each merge replaces the tables
' of m_dsSalesPickingDetail with the merged copy and adds only one row per item code and
' allocation location.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports LibCPMControl
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns 0 when the grid passes and -1 at the first failing row. Before returning -1 it marks
    ''' the bad column with a critical error, then selects and focuses the row, so callers only need
    ''' to test for a negative result.
    ''' </summary>
    Protected Function VerifyStockPickingDetail() As Int32
        VerifyStockPickingDetail = 0

        ' An empty grid fails at once, with a message box and no column error.
        If Me.gv.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Please enter at least one valid item.", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK)
            Return -1
        End If

        For m_lngIndex As Integer = 0 To Me.gv.RowCount - 1
            ' The checks below run only for rows whose Item Code cell is empty. Rows that have an
            ' item code skip all four checks.
            If gv.GetRowCellValue(m_lngIndex, "Item Code").ToString() = String.Empty Then
                ' A missing Line No shows no message box: it flags the Item Code column and moves
                ' focus to the Line No column instead.
                If gv.GetRowCellValue(m_lngIndex, "Line No").ToString = String.Empty Then
                    ''No Data
                    Me.gv.FocusedRowHandle = m_lngIndex
                    Me.gv.SelectRow(m_lngIndex)
                    Me.gv.SetColumnError(Me.gv.Columns("Item Code"), My.Resources.msg_ENTER_ITEM_CODE, ErrorType.Critical)
                    Me.gv.FocusedColumn = Me.gv.Columns("Line No")
                    Me.gv.Focus()
                    Return -1
                Else
                    ' Passing a check clears the error left on that column by an earlier run, so
                    ' stale error icons do not stay after the user corrects the cell.
                    Me.gv.SetColumnError(Me.gv.Columns("Item Code"), Nothing)
                End If

                If gv.GetRowCellValue(m_lngIndex, "Quantity Request").ToString = String.Empty Then
                    ''No Data
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.gv.FocusedRowHandle = m_lngIndex
                    Me.gv.SelectRow(m_lngIndex)
                    Me.gv.SetColumnError(Me.gv.Columns("Quantity Request"), My.Resources.Msg_ENTER_REQUIRED_QTY, ErrorType.Critical)
                    ' Focus moves to the Stock Code column here, not to the column that holds the
                    ' error.
                    Me.gv.FocusedColumn = Me.gv.Columns("Stock Code")
                    Me.gv.Focus()
                    Return -1
                Else
                    Me.gv.SetColumnError(Me.gv.Columns("Quantity Request"), Nothing)
                End If

                ' An empty or null cell fails the check; otherwise the cell must hold a number.
                If Convert.ToString(gv.GetRowCellValue(m_lngIndex, "Quantity")).Trim = String.Empty OrElse CDbl(gv.GetRowCellValue(m_lngIndex, "Quantity")) <= 0 Then
                    ' For example, a Quantity of 0 or -2 lands here, while 0.5 passes.
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_ENTER_POSITIVE_VALUE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.gv.FocusedRowHandle = m_lngIndex
                    Me.gv.SelectRow(m_lngIndex)
                    Me.gv.SetColumnError(Me.gv.Columns("Quantity"), My.Resources.Msg_PICK_ENTER_POSITIVE_VALUE, ErrorType.Critical)
                    Me.gv.FocusedColumn = Me.gv.Columns("UOM Request")
                    Me.gv.Focus()
                    Return -1
                Else
                    Me.gv.SetColumnError(Me.gv.Columns("Quantity"), Nothing)
                End If

                If gv.GetRowCellValue(m_lngIndex, "UOM").ToString = String.Empty Then
                    ''No Data
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.gv.FocusedRowHandle = m_lngIndex
                    Me.gv.SelectRow(m_lngIndex)
                    Me.gv.SetColumnError(Me.gv.Columns("UOM"), My.Resources.Msg_UOM_NOT_FOUND, ErrorType.Critical)
                    Me.gv.FocusedColumn = Me.gv.Columns("UOM Request")
                    Me.gv.Focus()
                    Return -1
                Else
                    Me.gv.SetColumnError(Me.gv.Columns("UOM"), Nothing)
                End If
            End If
        Next

    End Function

    Protected Sub AutoPick()

        ' Commits the value still open in the in-place editor, so the validation and the loop
        ' below read what the user just typed.
        Me.gv.PostEditor()

        If Me.VerifyStockPickingDetail() < 0 Then Exit Sub

        Dim dtInput As New DataTable
        dtInput.Columns.Add("Item Code", GetType(String))
        dtInput.Columns.Add("Alloc Batch No", GetType(String))
        dtInput.Columns.Add("Alloc Exp Date", GetType(String))
        dtInput.Columns.Add("Alloc Location", GetType(String))
        dtInput.Columns.Add("Alloc Qty", GetType(Double))

        ' Only rows with an item code become allocation requests; rows with no item code are left
        ' out of the request.
        For m_lngIndex As Integer = 0 To Me.gv.RowCount - 1
            If gv.GetRowCellValue(m_lngIndex, "Item Code").ToString() <> String.Empty Then
                Dim newrow As DataRow = dtInput.NewRow()
                newrow(0) = gv.GetRowCellValue(m_lngIndex, "Item Code").ToString
                newrow(1) = gv.GetRowCellValue(m_lngIndex, "Alloc Batch No").ToString
                newrow(2) = gv.GetRowCellValue(m_lngIndex, "Alloc Exp Date").ToString
                newrow(3) = gv.GetRowCellValue(m_lngIndex, "Alloc Location").ToString
                ' Quantity is passed as text into the Double column Alloc Qty, and the DataRow
                ' converts it, so "12.5" is stored as 12.5.
                newrow(4) = gv.GetRowCellValue(m_lngIndex, "Quantity").ToString
                dtInput.Rows.Add(newrow)
            End If
        Next

        Dim objSearchParamsWrapperDownload As New SearchOutParamsWrapper
        objSearchParamsWrapperDownload.DecimalPlace = PublicFunc.DecimalPlace
        objSearchParamsWrapperDownload.CompanyID = PublicFunc.InvSysCompanyID
        objSearchParamsWrapperDownload.dtAllocationList = dtInput.Copy
        objSearchParamsWrapperDownload.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty
        objSearchParamsWrapperDownload.PickStockBaseOnOrderNoFirst = PublicFunc.PickStockBaseOnOrderNoFirst
        ' Stock that is not available is excluded, so an item with no usable stock comes back with
        ' no proposal rows.
        objSearchParamsWrapperDownload.ExcludedNonAvailableStock = True

        Dim objoutDownload As New clsOUT
        Dim dsDownload As New DataSet
        dsDownload = objoutDownload.ProposedLocationAndSerialNo(objSearchParamsWrapperDownload, PublicFunc.DBSetting)

        ' A Nothing result ends auto pick silently, leaving the grid and the OB rows as they are.
        If dsDownload Is Nothing Then
            Exit Sub
        End If

        ' An empty result only warns; the code goes on to delete the OB rows and run the merge
        ' anyway.
        If dsDownload.Tables.Count > 0 Then         ''Verify Results
            If dsDownload.Tables(0).Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_PICK_NO_PROC_STOCK, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If


        ' The OB removal and the merge run only when the detail dataset already has at least one
        ' row in its first table.
        If Not m_dsSalesPickingDetail Is Nothing Then

            If m_dsSalesPickingDetail.Tables.Count > 0 Then

                If m_dsSalesPickingDetail.Tables(0).Rows.Count > 0 Then
                    ''Remove all the OB(Obsolete) Rows
                    RemoveObsoletePickRow(m_dsSalesPickingDetail)
                    PopulateProposedStockIntoDateSet(dsDownload, True)

                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' Marks every row of the first table whose Status is OB for deletion. Empty or missing tables
    ''' are a no-op.
    ''' </summary>
    Protected Sub RemoveObsoletePickRow(ByVal ds As DataSet)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim ResultPickRows() As DataRow = ds.Tables(0).Select("Status = 'OB'")

                    If Not ResultPickRows Is Nothing Then
                        If ResultPickRows.Length > 0 Then
                            For Each objrow As DataRow In ResultPickRows
                                ''Mark row as deleted
                                If objrow.RowState <> DataRowState.Deleted Then
                                    ' Delete only marks a row as Deleted, or removes it outright
                                    ' if it was never accepted. Such rows drop out when changes
                                    ' are accepted, as happens with AcceptChanges on a copy of
                                    ' that table.
                                    objrow.Delete()
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Merges stock rows from the first table of ds into a copy of the grid's table, below each
    ''' grid row that has no SO number. It then swaps that copy into m_dsSalesPickingDetail.
    ''' SearchAuto decides whether items with no stock found raise a warning.
    ''' </summary>
    Protected Sub PopulateProposedStockIntoDateSet(ByVal ds As DataSet, Optional ByVal SearchAuto As Boolean = True)
        Dim m_IntAllocatedQty As Integer

        If ds Is Nothing Then Exit Sub

        If ds.Tables.Count = 0 Then Exit Sub

        Dim NewTable As New DataTable
        NewTable = TryCast(gc.DataSource, DataView).Table.Copy
        ' Accepting changes on the copy drops rows marked Deleted and leaves the remaining rows
        ' Unchanged before new rows are inserted.
        NewTable.AcceptChanges()

        Dim newrow As DataRow = Nothing
        Dim FoundItemCodeRows() As DataRow = Nothing
        Dim m_IsStockRequired As Boolean = False

        ' Starts at 1 and grows by one for each inserted row, so each insert lands one place past
        ' the previous one.
        m_IntAllocatedQty = 1       ''Counter for Order Row Index
        For m_lngIndex As Integer = 0 To Me.gv.RowCount - 1

            ' Rows that carry an SO number never receive proposed stock.
            If gv.GetRowCellValue(m_lngIndex, "So No").ToString.Trim = String.Empty Then

                ' Single quotes in the item code are doubled so the value stays one literal inside
                ' the Select filter.
                Dim FoundItemCodeRow() As DataRow = ds.Tables(0).Select("[Item Code] = '" & gv.GetRowCellValue(m_lngIndex, "Item Code").ToString.Replace("'", "''") & "'")

                If FoundItemCodeRow.Length > 0 Then

                    newrow = Nothing

                    For Each Row As DataRow In FoundItemCodeRow

                        If Row.RowState <> DataRowState.Deleted Then
                            newrow = NewTable.NewRow

                            clsNewSalesPicking.ReturnCorrectRowForInsertIntoSalesPickingDetail(newrow, Row, False)

                            ' Looks for a row with the same item code and allocation location. The
                            ' location is first passed through
                            ' ReturnLocation_ReplaceNoneWithEmpty.
                            FoundItemCodeRows = NewTable.Select("[Item Code] = '" _
                                                          & newrow.Item("Item Code").ToString.Replace("'", "''") & "' And " _
                                                          & "[Alloc Location] = '" & Replace(PublicFunc.ReturnLocation_ReplaceNoneWithEmpty((newrow.Item("Alloc Location").ToString)), "'", "''") & "'")

                            ' Only the first row for an item and location gets in. Two results for
                            ' item A at location L1 with different batches add one row, because
                            ' the second finds the row just inserted.
                            If FoundItemCodeRows.Length = 0 Then
                                ''Add New Row into data.table
                                NewTable.Rows.InsertAt(newrow, m_lngIndex + m_IntAllocatedQty + 1)
                                m_IntAllocatedQty = m_IntAllocatedQty + 1
                            End If
                        End If

                    Next

                ElseIf SearchAuto Then
                    ' An item with no stock rows is warned about only on the auto path; manual
                    ' pick passes False and stays silent.
                    m_IsStockRequired = True
                End If
            End If
        Next

        ' The old tables are cleared and the merged copy becomes the only table of
        ' m_dsSalesPickingDetail.
        m_dsSalesPickingDetail.Tables.Clear()
        m_dsSalesPickingDetail.Tables.Add(NewTable)
        AddFormatToGridColumn()
        ' Sorting by Status reorders the display, so the grid order can differ from the positions
        ' used by InsertAt.
        Me.gv.Columns("Status").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        If m_IsStockRequired Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Items are not able to pick due to stock is not available.", My.Resources.Msg_Title_Alert, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Stop)
        End If

    End Sub

    ''' <summary>
    ''' Works like PopulateProposedStockIntoDateSet, with three differences: it first renames the
    ''' source columns, passes True when building each row, and sorts by Pick Status. It sets the
    ''' stock-required flag but never shows a warning.
    ''' </summary>
    Protected Sub PopulateValidateStockIntoDateSet(ByVal ds As DataSet, Optional ByVal SearchAuto As Boolean = True)
        Dim m_IntAllocatedQty As Integer

        If ds Is Nothing Then Exit Sub

        If ds.Tables.Count = 0 Then Exit Sub

        Dim NewTable As New DataTable
        NewTable = TryCast(gc.DataSource, DataView).Table.Copy
        NewTable.AcceptChanges()

        Dim newrow As DataRow = Nothing
        Dim FoundItemCodeRows() As DataRow = Nothing
        Dim m_IsStockRequired As Boolean = False

        m_IntAllocatedQty = 1       ''Counter for Order Row Index
        For m_lngIndex As Integer = 0 To Me.gv.RowCount - 1

            If gv.GetRowCellValue(m_lngIndex, "So No").ToString.Trim = String.Empty Then

                ' This runs on every loop pass. Only the first call renames; later calls find
                ' TIC_STK_CODE gone and return at once.
                RenamingDsColumns(ds)

                Dim FoundItemCodeRow() As DataRow = ds.Tables(0).Select("[Item Code] = '" & gv.GetRowCellValue(m_lngIndex, "Item Code").ToString.Replace("'", "''") & "'")

                If FoundItemCodeRow.Length > 0 Then
                    newrow = Nothing

                    For Each Row As DataRow In FoundItemCodeRow

                        If Row.RowState <> DataRowState.Deleted Then
                            newrow = NewTable.NewRow
                            clsNewSalesPicking.ReturnCorrectRowForInsertIntoSalesPickingDetail(newrow, Row, True)


                            FoundItemCodeRows = NewTable.Select("[Item Code] = '" _
                                                          & newrow.Item("Item Code").ToString.Replace("'", "''") & "' And " _
                                                          & "[Alloc Location] = '" & Replace(PublicFunc.ReturnLocation_ReplaceNoneWithEmpty((newrow.Item("Alloc Location").ToString)), "'", "''") & "'")

                            If FoundItemCodeRows.Length = 0 Then
                                ''Add New Row into data.table
                                NewTable.Rows.InsertAt(newrow, m_lngIndex + m_IntAllocatedQty + 1)
                                m_IntAllocatedQty = m_IntAllocatedQty + 1
                            End If

                        End If
                    Next

                ElseIf SearchAuto Then

                    m_IsStockRequired = True
                End If
            End If
        Next

        m_dsSalesPickingDetail.Tables.Clear()
        m_dsSalesPickingDetail.Tables.Add(NewTable)
        AddFormatToGridColumn()
        Me.gv.Columns("Pick Status").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Maps the source column names onto the grid names, so the [Item Code] filter and the row copy
    ''' can find their columns. Its guard checks only TIC_STK_CODE, so when that column exists the
    ''' other five named columns must exist too.
    ''' </summary>
    Protected Sub RenamingDsColumns(ByRef ds As DataSet)

        If Not ds.Tables(0).Columns.Contains("TIC_STK_CODE") Then Exit Sub

        ds.Tables(0).Columns("TIC_STK_CODE").ColumnName = "Item Code"
        ds.Tables(0).Columns("TIC_ITM_CODE").ColumnName = "Quantity Request"
        ds.Tables(0).Columns("CartonNo").ColumnName = "UOM Request"
        ds.Tables(0).Columns("Serial Request").ColumnName = "Serial"
        ds.Tables(0).Columns("Exp Date .Request").ColumnName = "Exp Date"
        ds.Tables(0).Columns("B2b_Y_N").ColumnName = "Status"

    End Sub

    ''' <summary>
    ''' Asks for confirmation when the SO has no balance left to convert. It refuses if the picking
    ''' is no longer open, and otherwise runs AutoPick.
    ''' </summary>
    Private Sub cmdAutoPick_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAutoPick.Click

        If Me.txtSoNo.Text.Trim <> String.Empty Then

            ' The balance check runs only when an SO number has been entered.
            If SalesComm.IsNoBalanceToConvert(PublicFunc.DBSetting, Me.txtSoNo.Text.Trim, PublicFunc.InvSysCompanyID) = True Then

                ' No is the default button, so pressing Enter cancels the auto pick.
                Dim m_dlgResult As Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "There is no quantity balance to be converted from Sales Order." & Chr(13) & Chr(10) _
                                                                                              & "Do you still wish to continue to search for Sales Order that is created from Picking?", My.Resources.Msg_Title_QUES, Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button2)

                If m_dlgResult = Windows.Forms.DialogResult.No Then Exit Sub

            End If
        End If

        ''Check if it is expired,picked,invoiced
        If clsNewSalesPicking.IsPickingStillOpen(PublicFunc.DBSetting, m_lngIndex) = False Then
            ' Reached when IsPickingStillOpen returns False for the picking identified by the form
            ' field m_lngIndex.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Auto pick is failed because picking line is no longer ""OPEN"" to be altered.", My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If

        Me.AutoPick()

    End Sub

    Private Sub RepSearchStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RepSearchStock.Click

        Me.ManualPick(gv.FocusedRowHandle)

    End Sub

    ''' <summary>
    ''' Validates the grid and opens the stock search dialog for the row at RowHandle. Any stock the
    ''' user selects is merged into the grid without the not-found warning.
    ''' </summary>
    Protected Sub ManualPick(ByVal RowHandle As Integer)

        If VerifyStockPickingDetail() < 0 Then Exit Sub

        ' An invalid handle stops the pick only when some rows are selected; with no selection the
        ' code goes on.
        If gv.IsValidRowHandle(RowHandle) = False Then
            If gv.GetSelectedRows.Length > 0 Then
                Exit Sub
            End If
        End If

        If Not m_dsSalesPickingDetail Is Nothing Then

            If m_dsSalesPickingDetail.Tables.Count > 0 Then

                If m_dsSalesPickingDetail.Tables(0).Rows.Count > 0 Then

                    ' Accepts all pending changes, so rows marked Deleted, such as OB rows, are
                    ' removed before the search opens.
                    m_dsSalesPickingDetail.AcceptChanges()

                    Dim m_intSectStockGridRowIndex As Integer
                    m_intSectStockGridRowIndex = RowHandle

                    Dim m_FrmSearch As New XtraFrmNewSearchStock
                    m_FrmSearch.txtItemCode.Text = gv.GetRowCellValue(m_intSectStockGridRowIndex, "Item Code").ToString
                    m_FrmSearch.txtRequiredQty.Text = gv.GetRowCellValue(m_intSectStockGridRowIndex, "Quantity Request").ToString
                    m_FrmSearch.txtUOM.Text = gv.GetRowCellValue(m_intSectStockGridRowIndex, "UOM Request").ToString

                    m_FrmSearch.StartPosition = FormStartPosition.CenterScreen
                    ' The dialog is modal. Its results are read afterwards from
                    ' g_isSelectedStockProceed and m_dsSelectedStock.
                    m_FrmSearch.ShowDialog()

                    If m_FrmSearch.g_isSelectedStockProceed = False Then Exit Sub
                    If Not m_FrmSearch.m_dsSelectedStock Is Nothing Then

                        If m_FrmSearch.m_dsSelectedStock.Tables.Count = 0 Then Exit Sub

                        Dim dsAllocStockTable As New DataSet
                        ' The merge works on a copy, so the dialog's own dataset is not changed
                        ' when columns are renamed or added.
                        dsAllocStockTable = m_FrmSearch.m_dsSelectedStock.Copy

                        If Not dsAllocStockTable Is Nothing Then

                            If dsAllocStockTable.Tables.Count = 0 Then Exit Sub
                            If dsAllocStockTable.Tables(0).Rows.Count = 0 Then Exit Sub

                            Dim dtDeletedRecord As New DataTable("DeletedRow")
                            ' Clone copies only the structure. It is taken before iiCtrl_Line_# is
                            ' added, so rows imported into it do not carry that column.
                            dtDeletedRecord = dsAllocStockTable.Tables(0).Clone

                            dsAllocStockTable.Tables(0).Columns.Add("iiCtrl_Line_#", GetType(Int32))

                            ' The filter "1 = 1" matches every row, giving an array of all
                            ' selected stock rows.
                            Dim drwFound() As DataRow = dsAllocStockTable.Tables(0).Select("1 = 1")

                            If Not drwFound Is Nothing Then
                                If drwFound.Length > 0 Then

                                    For Each drw As DataRow In drwFound
                                        If Not drw.RowState = DataRowState.Deleted Then
                                            ' Each selected stock row is tagged with the
                                            ' Alloc_Line_# of the grid row being picked.
                                            drw("iiCtrl_Line_#") = gv.GetRowCellValue(RowHandle, "Alloc_Line_#")
                                            dtDeletedRecord.ImportRow(drw)
                                        End If
                                    Next    ''End For Each drw

                                End If     ''End If  drwFound.Length > 0
                            End If       ''End If drwFound Is nothing
                            ' Passing False turns off the stock-not-available warning for items
                            ' with no match.
                            PopulateProposedStockIntoDateSet(dsAllocStockTable, False)
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub cmdASearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdASearch.Click

        ' Hands the button to ShowAdvancedSearch as the sender.
        ShowAdvancedSearch(sender)

    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        ' A value of -1 in m_lngIndex means there is no picking to print.
        If m_lngIndex = -1 Then Exit Sub

        Dim m_clsLSPrintOptionInfo As New ClsPrintingOptionsInfo

        m_clsLSPrintOptionInfo.RevNo = m_lngIndex.ToString
        m_clsLSPrintOptionInfo.Type = "PL"
        m_clsLSPrintOptionInfo.CompanyID = PublicFunc.InvSysCompanyID
        ' CalledPrinting returns the options object with its status filled in; a negative
        ' PrintStatus ends the handler.
        m_clsLSPrintOptionInfo = XtraFrmSPPrintOptions.CalledPrinting(m_clsLSPrintOptionInfo)

        If m_clsLSPrintOptionInfo.PrintStatus < 0 Then Exit Sub
    End Sub

#Region " Windows Form Designer generated code "

#End Region

End Class

' Loads sales picking, pack or shipment detail rows into the gcTxnList grid, and handles the
' voiding, saving and input checks for the current transaction. Each of the three loaders builds
' its own criteria object from the same search controls and the optional advancedSearch result. It
' then replaces the single table in dsFrmShipList with a copy of the returned detail table, binds
' a DataView of it to the grid, and resets column visibility and sorting. A mouse-down on a grid
' data row passes that row to a handler chosen by the current cmbSearchBy value. VerifyInput
' checks the header and the gv rows in a fixed order and stops at the first failure.
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Members"
    ''' <summary>
    ''' Filled only from the add-more-info dialog, and only when that dialog returns at least one
    ''' row. A cancelled or empty result keeps the earlier data.
    ''' </summary>
    Private dsAddMore As New DataSet
    ''' <summary>
    ''' Backing store for the grid. Each loader clears it and adds one copied detail table, so it
    ''' holds at most one table at a time.
    ''' </summary>
    Private dsFrmShipList As New DataSet

    ''' <summary>
    ''' Stays Nothing until set outside these methods. While it is Nothing, the loaders leave the
    ''' advanced criteria fields unset.
    ''' </summary>
    Private advancedSearch As clsResultAdvancedSearchSales

#End Region

#Region "Init Data"

    ''' <summary>
    ''' A blank or missing control value becomes String.Empty in the criteria, never Nothing. The
    ''' empty-result message is shown only when sender is a SimpleButton, so calls from anything
    ''' else stay silent even when nothing is found.
    ''' </summary>
    Protected Sub GetSalesPickings(ByVal sender As Object)

        Dim SalesPickingManager As clsNewSalesPicking
        Dim dsSalesPicking As DataSet
        Dim SearchCriteria As New clsNewSalesPicking.SearchSalesPickingCriteria

        ' The blank test trims, but the stored value is the untrimmed EditValue text, while the SO
        ' number below is stored trimmed.
        If glkShipListNo.EditValue IsNot Nothing AndAlso glkShipListNo.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strShippingNoList = glkShipListNo.EditValue.ToString
        Else
            SearchCriteria.strShippingNoList = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            SearchCriteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            SearchCriteria.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            SearchCriteria.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            SearchCriteria.strStatus = String.Empty
        End If

        ' Text fields pass through GetString, but the two transaction dates are copied as they
        ' are.
        If Not advancedSearch Is Nothing Then
            SearchCriteria.CustomerName = GetString(advancedSearch.CustomerName)

            SearchCriteria.CreatorUser = GetString(advancedSearch.CreatorUser)

            SearchCriteria.ModUser = GetString(advancedSearch.ModifiedUser)

            SearchCriteria.SalesPerson = GetString(advancedSearch.SalesPerson)

            SearchCriteria.TxnDateFrom = advancedSearch.TxnFromDate
            SearchCriteria.TxnDateTo = advancedSearch.TxnToDate
        End If

        SalesPickingManager = New clsNewSalesPicking(MyERPConnection)
        dsSalesPicking = SalesPickingManager.GetSalesPickingDetailByShipping(mdlChangeLogHour.TxnSiteID, SearchCriteria)
        ' The presence test looks for the master table TABLE_N03_MST_B, but only the detail table
        ' TABLE_N04_DTL_B is shown. If the result is Nothing or lacks the master table, the grid
        ' keeps whatever it was bound to before.
        If Not dsSalesPicking Is Nothing AndAlso dsSalesPicking.Tables.Contains(TABLE_N03_MST_B) Then

            dsFrmShipList.Tables.Clear()
            ' Copy is needed because a DataTable can belong to only one DataSet, and adding the
            ' original while dsSalesPicking still owns it would throw.
            dsFrmShipList.Tables.Add(dsSalesPicking.Tables(TABLE_N04_DTL_B).Copy)

            Dim oDataViewManager As System.Data.DataViewManager
            oDataViewManager = New System.Data.DataViewManager(dsFrmShipList)
            Dim dvMasterLog As System.Data.DataView
            dvMasterLog = oDataViewManager.CreateDataView(dsFrmShipList.Tables(TABLE_N04_DTL_B))

            gcTxnList.DataSource = Nothing
            ' The new view is over the copy in dsFrmShipList, so edits in the grid do not reach
            ' dsSalesPicking.
            gcTxnList.DataSource = dvMasterLog

            GridViewTxnList.Columns(FieldModifiedDateTime).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            ' Numeric formatting depends on the current user and site, and it is reapplied on each
            ' load because the grid has just been rebound.
            FormatGridNumericColumn(GridViewTxnList, FieldShipAmount, MyInstallInfo.UserID, TxnSiteID)
            GridViewTxnList.Columns(FieldShipAmount).Caption = FieldShipAmount_Cap

            If TypeOf sender Is DevExpress.XtraEditors.SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        ' The column settings below run whether or not new data was bound. They assume these
        ' fields exist as grid columns from this or an earlier binding.
        SalesPickingManager = Nothing
        GridViewTxnList.Columns(FieldN4_Picking_Detail_Remark).Visible = False
        GridViewTxnList.Columns(FieldStockAdjustId).OptionsColumn.ShowInCustomizationForm = False
        ' StockAdjustId is given sort index 0 and hidden from the customization form. The modified
        ' date is then set to ascending, which repeats the setting made inside the block so that
        ' it holds even when no data was loaded.
        GridViewTxnList.Columns(FieldStockAdjustId).SortIndex = 0
        GridViewTxnList.Columns(FieldModifiedDateTime).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Same flow as GetSalesPickings, but for packs: the criteria field is strShippingNo, the
    ''' presence test uses TABLE_N29_MST_B, and TABLE_N30_DTL_B is bound. Unlike the picking loader,
    ''' the date sort is set only after the block.
    ''' </summary>
    Protected Sub GetSalesPackDetail(ByVal sender As Object)
        Dim SalesPackManager As clsNewSalesPack
        Dim dsSalesPicking As DataSet
        Dim SearchCriteria As New clsNewSalesPack.SearchSalesPackCriteria

        If glkShipListNo.EditValue IsNot Nothing AndAlso glkShipListNo.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strShippingNo = glkShipListNo.EditValue.ToString
        Else
            SearchCriteria.strShippingNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            SearchCriteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            SearchCriteria.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            SearchCriteria.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            SearchCriteria.strStatus = String.Empty
        End If

        If Not advancedSearch Is Nothing Then
            SearchCriteria.CustomerName = GetString(advancedSearch.CustomerName)

            SearchCriteria.CreatorUser = GetString(advancedSearch.CreatorUser)

            SearchCriteria.ModUser = GetString(advancedSearch.ModifiedUser)

            SearchCriteria.SalesPerson = GetString(advancedSearch.SalesPerson)

            SearchCriteria.TxnDateFrom = advancedSearch.TxnFromDate
            SearchCriteria.TxnDateTo = advancedSearch.TxnToDate
        End If

        SalesPackManager = New clsNewSalesPack(MyERPConnection)
        dsSalesPicking = SalesPackManager.GetSalesPackDetailByShipping(mdlChangeLogHour.TxnSiteID, SearchCriteria)
        ' Again the test is on the master table while the detail table is the one copied. A
        ' missing master table leaves the previous grid data in place.
        If Not dsSalesPicking Is Nothing AndAlso dsSalesPicking.Tables.Contains(TABLE_N29_MST_B) Then

            dsFrmShipList.Tables.Clear()
            dsFrmShipList.Tables.Add(dsSalesPicking.Tables(TABLE_N30_DTL_B).Copy)

            Dim oDataViewManager As System.Data.DataViewManager
            oDataViewManager = New System.Data.DataViewManager(dsFrmShipList)
            Dim dvMasterLog As System.Data.DataView
            dvMasterLog = oDataViewManager.CreateDataView(dsFrmShipList.Tables(TABLE_N30_DTL_B))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvMasterLog

            FormatGridNumericColumn(GridViewTxnList, FieldShipAmount, MyInstallInfo.UserID, TxnSiteID)
            GridViewTxnList.Columns(FieldShipAmount).Caption = FieldShipAmount_Cap

            ' The message shows only for button-driven searches, matching the other two loaders.
            If TypeOf sender Is DevExpress.XtraEditors.SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        SalesPackManager = Nothing
        ' The pack remark column is hidden here in place of the picking remark column.
        GridViewTxnList.Columns(FieldN30_Pack_Detail_Remark).Visible = False
        GridViewTxnList.Columns(FieldStockAdjustId).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(FieldStockAdjustId).SortIndex = 0
        GridViewTxnList.Columns(FieldModifiedDateTime).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Shipment variant of the same flow: the criteria use strShipListNo, presence is tested on
    ''' TABLE_N08_MST_B, and TABLE_N09_DTL_B is bound. The result variable is named dsSalesPicking
    ''' even though it holds shipment data.
    ''' </summary>
    Protected Sub GetSalesShipDetaill(ByVal sender As Object)
        Dim SalesShipmentManager As clsNewSalesShip
        Dim dsSalesPicking As DataSet
        Dim SearchCriteria As New clsNewSalesShip.SearchSalesShipCriteria

        If glkShipListNo.EditValue IsNot Nothing AndAlso glkShipListNo.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strShipListNo = glkShipListNo.EditValue.ToString
        Else
            SearchCriteria.strShipListNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            SearchCriteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            SearchCriteria.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            SearchCriteria.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            SearchCriteria.strStatus = String.Empty
        End If

        If Not advancedSearch Is Nothing Then
            SearchCriteria.CustomerName = GetString(advancedSearch.CustomerName)

            SearchCriteria.CreatorUser = GetString(advancedSearch.CreatorUser)

            SearchCriteria.ModUser = GetString(advancedSearch.ModifiedUser)

            SearchCriteria.SalesPerson = GetString(advancedSearch.SalesPerson)

            SearchCriteria.TxnDateFrom = advancedSearch.TxnFromDate
            SearchCriteria.TxnDateTo = advancedSearch.TxnToDate
        End If

        SalesShipmentManager = New clsNewSalesShip(MyERPConnection)
        dsSalesPicking = SalesShipmentManager.GetSalesShipDetail(mdlChangeLogHour.TxnSiteID, SearchCriteria)
        If Not dsSalesPicking Is Nothing AndAlso dsSalesPicking.Tables.Contains(TABLE_N08_MST_B) Then
            dsFrmShipList.Tables.Clear()
            dsFrmShipList.Tables.Add(dsSalesPicking.Tables(TABLE_N09_DTL_B).Copy)

            Dim oDataViewManager As System.Data.DataViewManager
            oDataViewManager = New System.Data.DataViewManager(dsFrmShipList)
            Dim dvMasterLog As System.Data.DataView
            dvMasterLog = oDataViewManager.CreateDataView(dsFrmShipList.Tables(TABLE_N09_DTL_B))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvMasterLog

            FormatGridNumericColumn(GridViewTxnList, FieldShipAmount, MyInstallInfo.UserID, TxnSiteID)
            GridViewTxnList.Columns(FieldShipAmount).Caption = FieldShipAmount_Cap

            If TypeOf sender Is DevExpress.XtraEditors.SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        SalesShipmentManager = Nothing
        ' Hides the shipment remark column, then applies the same StockAdjustId and date sort
        ' settings as the other loaders.
        GridViewTxnList.Columns(FieldN09_Ship_Detail_Remark).Visible = False
        GridViewTxnList.Columns(FieldStockAdjustId).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(FieldStockAdjustId).SortIndex = 0
        GridViewTxnList.Columns(FieldModifiedDateTime).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

#End Region

#Region "Control Events"

#Region "Button"
    ''' <summary>
    ''' Acts only when the search dialog reports success and exactly one code was chosen. Zero or
    ''' several selections leave the customer unchanged. The lookup value is set before
    ''' GetSelectedCustomerInfo so that both use the same code.
    ''' </summary>
    Private Sub cmdCustomerFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        Dim frm As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(XtraFrmCommonSearch.strCustomerSearchType, Msg_SO_SEARCH_CUSTOMER, False)
        If frm.bStatus = True Then
            If frm.arrCode.Count = 1 Then

                glkCustomer.EditValue = frm.arrCode(0).ToString
                GetSelectedCustomerInfo(frm.arrCode(0).ToString)
            End If
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        ' The dialog receives the current dsAddMore and the trimmed status text, and it returns a
        ' new DataSet rather than editing dsAddMore in place.
        Dim dsCopy As DataSet = XtraFrmCustAddMoreInfo.AddMoreInfo(dsAddMore, txtStatus.Text.Trim)

        If Not dsCopy Is Nothing AndAlso dsCopy.Tables.Count > 0 AndAlso dsCopy.Tables(0).Rows.Count > 0 Then
            dsAddMore.Tables.Clear()
            ' Only the first returned table is copied. The lookup below by TABLE_N06_DTL_A works
            ' only if that table carries this name, since Copy keeps the table name.
            dsAddMore.Tables.Add(dsCopy.Tables(0).Copy)

            ' The check box mirrors the first row's ShipSameBill value. DBNull and False both give
            ' Unchecked, for example a stored 0 gives Unchecked and a stored 1 gives Checked.
            If Not Convert.IsDBNull(dsAddMore.Tables(TABLE_N06_DTL_A).Rows(0)(FieldN9_ShipSameBill)) Then
                If Convert.ToBoolean(dsAddMore.Tables(TABLE_N06_DTL_A).Rows(0)(FieldN9_ShipSameBill)) = True Then
                    ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If

        End If

    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    Protected Sub VoidTxn()
        ' Button2, which is No, is the default, so pressing Enter declines the void.
        If XtraMessageBox.Show(LookAndFeel, Msg_VOID_CONFIRM1 & Msg_VOID_CONFIRM2, _
                  My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' When m_intRevTxnNo is -1, nothing happens after the user confirms, and no message is
        ' shown.
        If m_intRevTxnNo <> -1 Then
            Dim _objProperty As New VoidInfo()
            _objProperty.strTxnNo = m_strTxnNo
            _objProperty.intRevTxnNo = m_intRevTxnNo
            _objProperty.strType = TXN_TYPE_SO

            Dim txnSalesShipping As clsNewSalesShip
            txnSalesShipping = New clsNewSalesShip(MyERPConnection)
            ' Only on success are the status text, control states and list updated. EnableControl
            ' receives the new void status, so it must run after txtStatus is set. A failure
            ' changes nothing on the form.
            If txnSalesShipping.VoidTxn(_objProperty) = True Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtStatus.Text = TXN_STATUS_VOID
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Saving is done entirely by IsSavedSalesShipping.
        If IsSavedSalesShipping() Then Exit Sub
    End Sub

#End Region

    ''' <summary>
    ''' Returns -1 at the first failed check, after showing a message and moving focus to the field
    ''' at fault. The checks run in this order: customer, payment term, at least one gv row, then
    ''' each row's item code and quantity. If every check passes, the function ends without a
    ''' Return, so the caller gets the Integer default of 0.
    ''' </summary>
    Protected Function VerifyInput() As Integer

        If glkCustomer.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Return -1
        End If

        If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        ' An empty detail shows a critical message but moves focus nowhere.
        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, Msg_SO_NO_DETAIL, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK)
            Return -1
        End If

        Dim intFirstRow As Integer = 0
        ' The loop index is used as the row handle, from 0 to RowCount - 1. Item code is checked
        ' before quantity within each row, so a row missing both reports the item code first.
        For intRowIndex As Integer = intFirstRow To gv.RowCount - 1
            If gv.GetRowCellValue(intRowIndex, FieldN4_Picking_Detail_Item_Code).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, Msg_SO_ENTER_ITEM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = intRowIndex
                gv.SelectRow(intRowIndex)
                gv.SetColumnError(gv.Columns(FieldN4_Picking_Detail_Item_Code), FieldN4_Picking_Detail_Item_Code & " at row ", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                ' A passing cell clears that column's error, so an error marked on an earlier
                ' attempt is removed once the row is fixed.
                gv.SetColumnError(gv.Columns(FieldN4_Picking_Detail_Item_Code), Nothing)
            End If

            ' The test is only that the text is not empty, so a quantity of "0" passes.
            If gv.GetRowCellValue(intRowIndex, FieldN4_Picking_Detail_Decimal_Qty).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, Msg_SO_ENTER_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = intRowIndex
                gv.SelectRow(intRowIndex)
                gv.SetColumnError(gv.Columns(FieldN4_Picking_Detail_Decimal_Qty), FieldN4_Picking_Detail_Decimal_Qty & " at row ", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(FieldN4_Picking_Detail_Decimal_Qty), Nothing)
            End If
        Next

    End Function


    ''' <summary>
    ''' The handler is attached to the grid control's MouseDown, and the hit test uses the view's
    ''' coordinates. Only non-negative row handles, which are data rows, are acted on. Clicks on
    ''' headers, group rows or empty space do nothing.
    ''' </summary>
    Private Sub GridViewTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        Dim hitInfo As GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If hitInfo.RowHandle >= 0 Then
            Dim dr As DataRow = Nothing
            dr = GridViewTxnList.GetDataRow(hitInfo.RowHandle)
            If Not dr Is Nothing Then
                ' The row goes to one handler chosen by the search mode's text. A mode matching
                ' none of the four constants does nothing.
                Select Case cmbSearchBy.EditValue.ToString
                    Case SEACH_BY_SALES_ORDER
                        GetTxnMasterRow(dr)
                    Case SEACH_BY_SALES_PACK
                        GetConvertSalesPackingToShipList(dr)
                    Case SEACH_BY_SALES_PICKING
                        GetConvertSalesPickingToShipList(dr)
                    Case SEACH_BY_SALES_INVOICE
                        GetConvertSalesOrderToShipList(dr)
                End Select
            End If
        End If
    End Sub

#End Region

End Class

' Fills the sales return form's transaction list grid from one of four sources: sales pickings,
' delivery orders, sales returns or cash sales. It also handles the customer lookup, extra
' customer details, voiding and saving. Each loader builds a criteria object from the same filter
' controls plus any advanced-search result, asks its business class for a dataset, copies the
' master table into the shared dsAllTxnInfo and binds a view of it to gcTxnList. Because every
' loader clears and refills dsAllTxnInfo, the grid shows whichever source was loaded last. Voiding
' uses the form's intRevTxnNo and strOrgTxnNo and then refreshes the list through
' UpdateBackTOLHSList.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraScheduler.Drawing
Imports DevExpress.XtraScheduler.UI
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraPrinting

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Extra customer details, created empty with the form and replaced by
    ''' HyperLinkAddMoreInfo_Click. This is what the AddMoreInfo dialog is seeded with each time it
    ''' opens.
    ''' </summary>
    Dim dsCustomerInfo As New DataSet
    ''' <summary>
    ''' Shared holder for the master table of whichever list loader ran last. Each of the four
    ''' loaders clears its tables before adding its own copy.
    ''' </summary>
    Dim dsAllTxnInfo As DataSet

    ''' <summary>
    ''' Loads sales pickings for the current default location into the transaction grid. Sender
    ''' controls the feedback: only a SimpleButton caller gets the "no records" message, so code can
    ''' call the same routine without raising a dialog.
    ''' </summary>
    Protected Sub GetSalesPickings(ByVal Sender As Object)
        Dim clSalesPicking As clsNewSalesPicking
        Dim dsSalesPicking As DataSet
        Dim objSearch As New clsNewSalesPicking.SearchSalesPickingCriteria

        ' Edit values are trimmed only for the emptiness check, not when copied. A lookup value of
        ' " C01 " is sent with its spaces, while the SO number text box below is sent trimmed.
        If glkSoReturnNo.EditValue IsNot Nothing AndAlso glkSoReturnNo.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strSOReturnNo = glkSoReturnNo.EditValue.ToString
        Else
            objSearch.strSOReturnNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            objSearch.strSoNo = txtSearchSoNo.Text.Trim
        Else
            objSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            objSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strStatus = cboStatus.EditValue.ToString()
        Else
            objSearch.strStatus = String.Empty
        End If

        ' Advanced-search fields are added only when a result exists; otherwise the criteria keep
        ' their defaults. Text fields pass through Common.GetString, while the date range is
        ' copied as is.
        If clsResultAdvancedSearch IsNot Nothing Then
            objSearch.CustomerName = Common.GetString(clsResultAdvancedSearch.CustomerName)
            objSearch.CreatorUser = Common.GetString(clsResultAdvancedSearch.CreatorUser)
            objSearch.ModUser = Common.GetString(clsResultAdvancedSearch.ModifiedUser)
            objSearch.SalesPerson = Common.GetString(clsResultAdvancedSearch.SalesPerson)
            objSearch.TxnDateFrom = clsResultAdvancedSearch.TxnFromDate
            objSearch.TxnDateTo = clsResultAdvancedSearch.TxnToDate

        End If

        clSalesPicking = New clsNewSalesPicking(GlobalVariables.gdbConfig)
        ' The query is scoped to GlobalVariables.gintDefaultLocID, so a different default location
        ' changes what the list returns.
        dsSalesPicking = clSalesPicking.GetSalesPickingDetailBySOReturn(GlobalVariables.gintDefaultLocID, objSearch)

        If dsSalesPicking IsNot Nothing Then
            ' If no dataset comes back, or it lacks the master table, the grid keeps its previous
            ' data and no message is shown.
            If dsSalesPicking.Tables.Contains(CStr(Constants.ConstantTable.SalesPicking_Master)) Then
                dsAllTxnInfo.Tables.Clear()
                ' Copy is required because a DataTable can belong to only one DataSet. Adding the
                ' original table, which dsSalesPicking still owns, would throw.
                dsAllTxnInfo.Tables.Add(dsSalesPicking.Tables(CStr(Constants.ConstantTable.SalesPicking_Master)).Copy)
                Dim viewManager As New DataViewManager(dsAllTxnInfo)
                ' The view is looked up by Constants.TableSalesPickingOrderMasterDetail inside
                ' dsAllTxnInfo, so that name must resolve to the table just copied in.
                Dim detailView As DataView = viewManager.CreateDataView(dsAllTxnInfo.Tables(Constants.TableSalesPickingOrderMasterDetail))
                ' Setting DataSource to Nothing first drops the old binding before the new view is
                ' attached.
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = detailView


                ' Call Store Grid Properties. 
                GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.PurchaseUnit)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
                StoreGridLayout(GridViewTxnList, Name, GlobalVariables.UserProfileInfo.UserID, GlobalVariables.gintDefaultLocID)
                ' End Store Grid Properties.
                GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.AutoNo)).Caption = CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.PurposeDocDateCaption)
                ' Example: a search button click whose filters match nothing gives RowCount 0 and
                ' shows msg_0012. The same empty result reached with any other sender stays
                ' silent.
                If TypeOf (Sender) Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        clSalesPicking = Nothing

        ' These column settings come after the End If and run whether or not new data was bound,
        ' so they act on whatever columns the grid holds at that moment. Giving the hidden total
        ' column SortIndex 0 puts it first in the sort sequence.
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.PurchaseTotalAmount)).Visible = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.AutoNo)).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.PurchaseTotalAmount)).SortIndex = 0
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_PICKING_MASTER.PurchaseUnit)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub
    ''' <summary>
    ''' Follows the same flow as GetSalesPickings, but for delivery orders through
    ''' clsNewSalesDeliveryOrder. It copies the Sales_DO_Master table and views it through
    ''' Constants.TableSalesOrderMasterDetail.
    ''' </summary>
    Protected Sub GetSalesDeliveryOrderDetail(ByVal Sender As Object)
        Dim clSalesOrder As clsNewSalesDeliveryOrder
        Dim dsSalesOrder As DataSet
        Dim objSearch As New clsNewSalesDeliveryOrder.SearchSalesDeliveryOrderCriteria

        If glkSoReturnNo.EditValue IsNot Nothing AndAlso glkSoReturnNo.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strSOReturnNo = glkSoReturnNo.EditValue.ToString
        Else
            objSearch.strSOReturnNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            objSearch.strSoNo = txtSearchSoNo.Text.Trim
        Else
            objSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            objSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strStatus = cboStatus.EditValue.ToString()
        Else
            objSearch.strStatus = String.Empty
        End If

        If clsResultAdvancedSearch IsNot Nothing Then
            objSearch.CustomerName = Common.GetString(clsResultAdvancedSearch.CustomerName)
            objSearch.CreatorUser = Common.GetString(clsResultAdvancedSearch.CreatorUser)
            objSearch.ModUser = Common.GetString(clsResultAdvancedSearch.ModifiedUser)
            objSearch.SalesPerson = Common.GetString(clsResultAdvancedSearch.SalesPerson)
            objSearch.TxnDateFrom = clsResultAdvancedSearch.TxnFromDate
            objSearch.TxnDateTo = clsResultAdvancedSearch.TxnToDate

        End If

        clSalesOrder = New clsNewSalesDeliveryOrder(GlobalVariables.gdbConfig)
        ' The delivery order search is scoped to the default location, as in the picking list.
        dsSalesOrder = clSalesOrder.GetSalesDeliveryOrderDetailBySOReturn(GlobalVariables.gintDefaultLocID, objSearch)

        If dsSalesOrder IsNot Nothing Then
            If dsSalesOrder.Tables.Contains(CStr(Constants.ConstantTable.Sales_DO_Master)) Then
                dsAllTxnInfo.Tables.Clear()
                dsAllTxnInfo.Tables.Add(dsSalesOrder.Tables(CStr(Constants.ConstantTable.Sales_DO_Master)).Copy)
                Dim viewManager As New DataViewManager(dsAllTxnInfo)
                Dim detailView As DataView = viewManager.CreateDataView(dsAllTxnInfo.Tables(Constants.TableSalesOrderMasterDetail))
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = detailView

                ' Call Store Grid Properties. 
                StoreGridLayout(GridViewTxnList, Name, GlobalVariables.UserProfileInfo.UserID, GlobalVariables.gintDefaultLocID)
                ' End Store Grid Properties.
                GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_DO_MASTER.AutoNo)).Caption = CStr(Constants.ConstantColumn.SALES_DO_MASTER.PurposeDocDateCaption)
                If TypeOf (Sender) Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        clSalesOrder = Nothing

        ' Hides the net total column and makes it the first sort key, then sorts by DO number
        ' ascending. Like the picking list, these lines run even when no dataset came back.
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_DO_MASTER.NetTotalAmount)).Visible = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_DO_MASTER.AutoNo)).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_DO_MASTER.NetTotalAmount)).SortIndex = 0
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_DO_MASTER.DONo)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub
    ''' <summary>
    ''' Follows the same flow for sales returns, using clsNewSalesReturn.GetSalesReturnDetail and
    ''' the Sales_Return_Master table.
    ''' </summary>
    Protected Sub GetSalesReturnDetail(ByVal Sender As Object)
        Dim clSReturn As clsNewSalesReturn
        Dim dsSReturn As DataSet

        Dim objSearch As New clsNewSalesReturn.SearchSalesReturnCriteria

        If glkSoReturnNo.EditValue IsNot Nothing AndAlso glkSoReturnNo.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strSOReturnNo = glkSoReturnNo.EditValue.ToString
        Else
            objSearch.strSOReturnNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            objSearch.strSoNo = txtSearchSoNo.Text.Trim
        Else
            objSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            objSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strStatus = cboStatus.EditValue.ToString()
        Else
            objSearch.strStatus = String.Empty
        End If

        If clsResultAdvancedSearch IsNot Nothing Then
            objSearch.CustomerName = Common.GetString(clsResultAdvancedSearch.CustomerName)
            objSearch.CreatorUser = Common.GetString(clsResultAdvancedSearch.CreatorUser)
            objSearch.ModUser = Common.GetString(clsResultAdvancedSearch.ModifiedUser)
            objSearch.SalesPerson = Common.GetString(clsResultAdvancedSearch.SalesPerson)
            objSearch.TxnDateFrom = clsResultAdvancedSearch.TxnFromDate
            objSearch.TxnDateTo = clsResultAdvancedSearch.TxnToDate

        End If

        clSReturn = New clsNewSalesReturn(GlobalVariables.gdbConfig)
        dsSReturn = clSReturn.GetSalesReturnDetail(GlobalVariables.gintDefaultLocID, objSearch)

        If dsSReturn IsNot Nothing Then
            If dsSReturn.Tables.Contains(CStr(Constants.ConstantTable.Sales_Return_Master)) Then
                dsAllTxnInfo.Tables.Clear()
                dsAllTxnInfo.Tables.Add(dsSReturn.Tables(CStr(Constants.ConstantTable.Sales_Return_Master)).Copy)
                Dim viewManager As New DataViewManager(dsAllTxnInfo)
                Dim detailView As DataView = viewManager.CreateDataView(dsAllTxnInfo.Tables(Constants.TableSalesReturnMasterDetail))
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = detailView


                ' Call Store Grid Properties. 
                GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.SOReturnNo)).Width = 50
                ' The SO return number column width of 50 is applied before StoreGridLayout is
                ' called, while the AutoNo caption is set after it.
                StoreGridLayout(GridViewTxnList, Name, GlobalVariables.UserProfileInfo.UserID, GlobalVariables.gintDefaultLocID)
                ' End Store Grid Properties.
                GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.AutoNo)).Caption = CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.PurposeDocDateCaption)
                If TypeOf (Sender) Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        clSReturn = Nothing

        ' Hides the amount-applied-to-AR column and sorts on it first, then sorts the stock
        ' document number ascending.
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.AmountAppliedToAR)).Visible = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.AutoNo)).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.AmountAppliedToAR)).SortIndex = 0
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.SALES_RETURN_MASTER.STDocNo)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub
    ''' <summary>
    ''' The cash sales search ignores the SO return number and SO number boxes. Only the customer,
    ''' status and advanced-search values reach its criteria.
    ''' </summary>
    Protected Sub GetCashSalesDetails(ByVal sender As Object)
        Dim clcashOrder As clsNewCashSalesOrder
        Dim dsCashOrder As DataSet
        Dim objSearch As New clsNewCashSalesOrder.SearchCashSalesOrderCriteria
        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            objSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objSearch.strStatus = cboStatus.EditValue.ToString()
        Else
            objSearch.strStatus = String.Empty
        End If

        If clsResultAdvancedSearch IsNot Nothing Then
            objSearch.CustomerName = Common.GetString(clsResultAdvancedSearch.CustomerName)
            objSearch.CreatorUser = Common.GetString(clsResultAdvancedSearch.CreatorUser)
            objSearch.ModUser = Common.GetString(clsResultAdvancedSearch.ModifiedUser)
            objSearch.SalesPerson = Common.GetString(clsResultAdvancedSearch.SalesPerson)
            objSearch.TxnDateFrom = clsResultAdvancedSearch.TxnFromDate
            objSearch.TxnDateTo = clsResultAdvancedSearch.TxnToDate

        End If

        clcashOrder = New clsNewCashSalesOrder(GlobalVariables.gdbConfig)
        ' Cash sales orders are fetched for the default location and bound through
        ' Constants.TableCashSalesOrderMasterDetail.
        dsCashOrder = clcashOrder.GetCashSalesOrderDetail(GlobalVariables.gintDefaultLocID, objSearch)

        If dsCashOrder IsNot Nothing Then
            If dsCashOrder.Tables.Contains(CStr(Constants.ConstantTable.CashSales_Order_Master)) Then
                dsAllTxnInfo.Tables.Clear()
                dsAllTxnInfo.Tables.Add(dsCashOrder.Tables(CStr(Constants.ConstantTable.CashSales_Order_Master)).Copy)
                Dim viewManager As New DataViewManager(dsAllTxnInfo)
                Dim detailView As DataView = viewManager.CreateDataView(dsAllTxnInfo.Tables(Constants.TableCashSalesOrderMasterDetail))
                gcTxnList.DataSource = Nothing
                gcTxnList.DataSource = detailView

                ' Call Store Grid Properties. 
                StoreGridLayout(GridViewTxnList, Name, GlobalVariables.UserProfileInfo.UserID, GlobalVariables.gintDefaultLocID)
                ' End Store Grid Properties.
                GridViewTxnList.Columns(CStr(Constants.ConstantColumn.CASH_SALES_ORDER_MASTER.AutoNo)).Caption = CStr(Constants.ConstantColumn.CASH_SALES_ORDER_MASTER.PurposeDocDateCaption)
                If TypeOf (sender) Is SimpleButton Then
                    If GridViewTxnList.RowCount = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        clcashOrder = Nothing

        ' Here the AutoNo column is hidden and kept out of the customization form. Its caption was
        ' set above only when a master table arrived. The cash sales net total becomes the first
        ' sort key, ahead of the ascending cash SO number.
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.CASH_SALES_ORDER_MASTER.AutoNo)).Visible = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.CASH_SALES_ORDER_MASTER.AutoNo)).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.CASH_SALES_ORDER_MASTER.CashSONetTotalAmount)).SortIndex = 0
        GridViewTxnList.Columns(CStr(Constants.ConstantColumn.CASH_SALES_ORDER_MASTER.CashSONo)).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Opens the common search dialog and applies its result only when the search succeeded with
    ''' exactly one code. Zero or several selected codes leave the customer filter unchanged.
    ''' </summary>
    Private Sub cmdCustomerFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        Dim objResult As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults("", "", False)
        If objResult.bStatus AndAlso objResult.arrCode.Count = 1 Then
            glkSearchCustomer.EditValue = objResult.arrCode(0).ToString
            ' GetSelectedCustomerInfo is called with the same single code right after the lookup
            ' value is set.
            GetSelectedCustomerInfo(objResult.arrCode(0).ToString)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user edit extra customer details in a dialog seeded with dsCustomerInfo and the
    ''' current status text. The stored details are replaced only when the dialog returns a dataset
    ''' whose first table has at least one row. Otherwise dsCustomerInfo and the check box stay as
    ''' they were.
    ''' </summary>
    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim dsMoreInfo As DataSet = XtraFrmCustAddMoreInfo.AddMoreInfo(dsCustomerInfo, txtStatus.Text.Trim)
        If dsMoreInfo IsNot Nothing AndAlso dsMoreInfo.Tables.Count > 0 AndAlso dsMoreInfo.Tables(0).Rows.Count > 0 Then
            dsCustomerInfo.Tables.Clear()
            ' Copy detaches the table from the dialog's dataset so it can be added here.
            dsCustomerInfo.Tables.Add(dsMoreInfo.Tables(0).Copy)
            ' The ship-same-as-bill box follows a flag read from the first row. It is checked when
            ' that value is non-null and converts to True, and unchecked when it is False or
            ' DBNull.
            If Not Convert.IsDBNull(dsCustomerInfo.Tables("").Rows(0)("")) Then
                If Convert.ToBoolean(dsCustomerInfo.Tables("").Rows(0)("")) Then
                    ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    ''' <summary>
    ''' The handler only delegates, so VoidTxn can also be reached from other code in the form.
    ''' </summary>
    Private Sub cmdVoid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then voids the loaded transaction
    ''' through clsNewSalesReturn.VoidTxn. Any answer other than No continues.
    ''' </summary>
    Protected Sub VoidTxn()
        If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "", My.Resources.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' When intRevTxnNo is -1, nothing is voided and no message follows the confirmation.
        If intRevTxnNo <> -1 Then
            Dim clSReturn As clsNewSalesReturn
            Dim objVoid As New VoidInfo
            ' The void request pairs the form's original transaction number with its revision
            ' number.
            objVoid.strTxnNo = strOrgTxnNo
            objVoid.intRevTxnNo = intRevTxnNo
            objVoid.strType = ""
            clSReturn = New clsNewSalesReturn(GlobalVariables.gdbConfig)
            If clSReturn.VoidTxn(objVoid) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_OKAY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' On success the status is cleared before EnableControl runs, so controls are set
                ' for an empty status, and UpdateBackTOLHSList then refreshes the list. On failure
                ' only a message appears and the form state is left as it was.
                txtStatus.Text = ""
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_VOID_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delegates to CallIsSaveSalesReturnOK; the click handler itself performs no checks.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        CallIsSaveSalesReturnOK()
    End Sub

End Class

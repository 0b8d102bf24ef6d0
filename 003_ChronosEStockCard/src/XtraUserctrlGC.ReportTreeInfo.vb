' Fills the report tree of XtraUserctrlGC with the reports of one module, keeping only those whose
' privilege check passes. Control enters TVReportInfo, branches once on the aryMode field and then
' runs a fixed sequence of independent If blocks. Each block passes one privilege member to
' f.acPin.IsPrivilegesCodeAllowed and, when that returns True, adds a node whose text comes from
' RenameText on the form returned by General.xform.GetReportListForm. The method reads aryMode and
' writes tvreport, both shared with the rest of the partial class, so callers must set aryMode
' before calling. Nothing here catches exceptions: if a check or RenameText throws partway, the
' nodes already added stay in the cleared tree and the later ones are missing.
#Region "Import"
Imports eCarePlus.DBOperation
Imports eCarePlus.DBAccess
Imports Chronos.CPM
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.ViewInfo
Imports DevExpress.XtraRichEdit.API.Word
Imports PM = Chronos.EStockCard.My.Resources.PurchaseModuleResx
Imports SM = Chronos.EStockCard.My.Resources.SalesModuleResx
Imports IM = Chronos.EStockCard.My.Resources.InventoryModuleResx
Imports GM = Chronos.EStockCard.My.Resources.GoodsMovementPurchaseModuleResx

#End Region

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "TreeView Load Report---> TVReportInfo"

    ''' <summary>
    ''' Rebuilds tvreport as a flat list of root nodes, one per report of the module held in aryMode
    ''' that passes its privilege check. Nodes appear in the order the checks are written here, so
    ''' moving a block changes the order on screen. Privileges are read on every call, so a change
    ''' in what the user may use shows only after this runs again.
    ''' </summary>
    Private Sub TVReportInfo(ByRef errMsg As String)
        ' Clearing first lets this run again when the module changes without keeping the previous
        ' module's reports. Without it, each call would append another full set of nodes.
        tvreport.Nodes.Clear()
        ' Each Case covers one module and there is no Case Else, so any other aryMode value leaves
        ' the tree empty after the clear. Any module branch also leaves it empty when none of its
        ' privilege checks pass.
        Select Case aryMode
            ' The inventory branch runs 24 checks, so this tree holds at most 24 nodes. With every
            ' privilege granted, InventoryOverview sits at index 0 and StorageReport at index 23.
            ' A user holding only StockCard and StorageReport gets two nodes, with StockCard at
            ' index 0 and StorageReport at index 1.
            Case Moduletype.MODULE_INVENTORY
                ' Each entry relies on two separate enums: a UIPrivileges.ePrivileges member for
                ' the check and an XtraFrmReportList.ReportNameList member of the same name for
                ' the title. Nothing in the code ties the two together, so a mismatched pair would
                ' check one privilege and show another report's title. A new report needs a member
                ' in both enums and a block in the right Case.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryOverview) Then
                    ' Nodes.Add returns the node it creates, so ToolTipText is set on that same
                    ' node in one statement. Text and tooltip both pass the same key to
                    ' RenameText: the enum member name from ToString, for example
                    ' "InventoryOverview". They therefore show the same translated title, and
                    ' changing the key on one side only would make them differ.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryOverview.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryOverview.ToString)
                End If
                ' A node's index depends on which earlier checks passed, not only on its place in
                ' this list. If InventoryOverview fails and this check passes,
                ' InventoryBalanceSummary becomes index 0 instead of index 1, so one report can
                ' sit at different positions for different users.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryBalanceSummary) Then
                    ' Each added node costs one privilege call, two GetReportListForm calls and
                    ' two RenameText calls, because the title is built once for Text and again for
                    ' ToolTipText. A user holding all 24 inventory privileges triggers 24 checks,
                    ' 48 GetReportListForm calls and 48 RenameText calls.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceSummary.ToString)
                End If
                ' The by-item and by-location balance details use separate privilege members, so
                ' holding one of them does not make the other appear.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryBalanceDetailsByItem) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByItem.ToString)
                End If
                ' The by-location entry is written directly after the by-item entry, so a user
                ' holding both sees them next to each other, item first.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryBalanceDetailsByLocation) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryBalanceDetailsByLocation.ToString)
                End If
                ' The aging reports come as a quantity entry and a cost entry, each with its own
                ' privilege. A user may see either one alone.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryAgingByQty) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByQty.ToString)
                End If
                ' Only the cost aging privilege controls this node, whatever the outcome of the
                ' quantity check above.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryAgingByCost) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryAgingByCost.ToString)
                End If
                ' The holding summary and month end summary follow the aging pair, so they come
                ' after both aging nodes when all four are granted.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryHoldingSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryHoldingSummary.ToString)
                End If
                ' Each check is independent. A False result only skips this node and never stops
                ' the blocks that follow.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryMonthEndSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString)
                End If
                ' Each report name appears in only one branch, and only once there, so no node is
                ' added twice to the same tree.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.DailyInventory) Then
                    ' The key given to RenameText is the enum member name as text, here
                    ' "DailyInventory". Renaming the ReportNameList member therefore changes that
                    ' string, and whatever RenameText returned for the old name no longer applies
                    ' to this node.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.DailyInventory.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.DailyInventory.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.StockCard) Then
                    ' Nodes.Add with a single string sets only the node's text and leaves its Name
                    ' key empty. A lookup on tvreport.Nodes by key will therefore not find these
                    ' nodes; only the text and tooltip are set here.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StockCard.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StockCard.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryAdjustmentSummary) Then
                    ' Adjustment summary has no details counterpart in this branch, so it yields
                    ' at most one node.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryAdjustmentSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.GoodsMovementDetails) Then
                    ' Goods movement details is listed under inventory, so it appears only when
                    ' aryMode selects the inventory module.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GoodsMovementDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.LockUnlockTxnSummary) Then
                    ' The lock and unlock entries come in the order transaction summary, item
                    ' locked summary, then transaction details, so ItemLockedSummary sits between
                    ' the two LockUnlockTxn nodes when all three are granted.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ItemLockedSummary) Then
                    ' This node has its own privilege member. The LockUnlockTxn privileges around
                    ' it do not show or hide it.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemLockedSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemLockedSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.LockUnlockTxnDetails) Then
                    ' The transaction details node is placed after the item locked summary, not
                    ' next to the transaction summary, because of the written order.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.LockUnlockTxnDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ItemShelflifeSummary) Then
                    ' Shelf life summary is the only shelf life entry in any branch, so this is
                    ' its one place in the tree.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.StockTransferSummary) Then
                    ' The stock transfer pair is written summary first, then detail. Note the
                    ' member name StockTransferDetail is singular, and both enums must use that
                    ' exact spelling.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StockTransferSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StockTransferSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.StockTransferDetail) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StockTransferDetail.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StockTransferDetail.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CycleCountSummary) Then
                    ' The cycle count group has three entries: a summary, then statistics by item,
                    ' then statistics by transaction, each under its own privilege.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CycleCountStatisticsByItem) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByItem.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CycleCountStatisticsByTxn) Then
                    ' Statistics by transaction is the last of the cycle count group, so it always
                    ' follows the other two cycle count nodes that are present.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CycleCountStatisticsByTxn.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryEmptyLocation) Then
                    ' Empty location and location quantity are listed after the cycle count group,
                    ' near the end of the inventory branch.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryLocationQuantity) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.StorageReport) Then
                    ' StorageReport is the last inventory check. Select Case does not fall
                    ' through, so after this block control goes to End Select and the method
                    ' returns.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StorageReport.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.StorageReport.ToString)
                End If

            ' Sales module. Every entry follows the same rule as the inventory block: one
            ' privilege check per report, with the written order as the display order.
            Case Moduletype.MODULE_SALES
                ' The sales branch runs 29 checks, the most of any branch, so this tree holds at
                ' most 29 nodes. SalesByCustomerSummary takes index 0 when granted, and
                ' CustomerStatement takes index 28 when every check passes.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesByCustomerSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByCustomerSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByCustomerSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesByCustomerDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByCustomerDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByCustomerDetails.ToString)
                End If
                ' In plain sales the customer entries come before the item entries, while the
                ' profitability entries below list item before customer.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesByItemSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByItemSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByItemSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesByItemDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByItemDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesByItemDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ProfitabilityByItemSummary) Then
                    ' The four profitability entries are written item summary, item details,
                    ' customer summary, customer details, which is the order in which they appear.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByItemSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByItemSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ProfitabilityByItemDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByItemDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByItemDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ProfitabilityByCustomerSummary) Then
                    ' The customer profitability pair follows both item profitability entries, so
                    ' it starts at index 6 at most, when all six earlier sales checks pass.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByCustomerSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByCustomerSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ProfitabilityByCustomerDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByCustomerDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ProfitabilityByCustomerDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CustomerPaymentSummary) Then
                    ' Customer payment summary and details are a pair with separate privileges,
                    ' placed after the profitability block.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerPaymentSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerPaymentSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CustomerPaymentDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerPaymentDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerPaymentDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesQuotationSummary) Then
                    ' Sales quotation has only a summary entry here, with no matching details
                    ' entry in this branch.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesQuotationSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesQuotationSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesOrderSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesOrderSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesOrderSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesOrderDetailsReport) Then
                    ' This member name ends in Report, so the key passed to RenameText is the full
                    ' text SalesOrderDetailsReport, and both enums must carry that same name.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesOrderDetailsReport.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesOrderDetailsReport.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesPickingSummary) Then
                    ' The picking group has four entries: summary, detail, lock, and then
                    ' PickSlip. The detail member is named SalesPickingDetail, singular.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPickingSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPickingSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesPickingDetail) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPickingDetail.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPickingDetail.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesPickingLock) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPickingLock.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPickingLock.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PickSlip) Then
                    ' PickSlip is the last entry of the picking group and comes just before the
                    ' packing summary.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PickSlip.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PickSlip.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesPackingSummary) Then
                    ' Packing, shipping, invoice, delivery order, return and tax appear only as
                    ' summary entries, one node each at most.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPackingSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPackingSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesShippingSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesShippingSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesShippingSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesInvoiceSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesInvoiceSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesInvoiceSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesDeliveryOrderSummary) Then
                    ' The delivery order summary is written after the invoice summary, so it is
                    ' shown below it when both pass.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesDeliveryOrderSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesDeliveryOrderSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesReturnSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesReturnSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesReturnSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesTaxSummary) Then
                    ' Tax summary is the last of the summary-only run and comes before
                    ' CustomerList.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesTaxSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesTaxSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CustomerList) Then
                    ' CustomerList is the customer list entry for the sales tree and is written
                    ' right before InventoryReorderAdvice.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerList.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerList.ToString)
                End If
                ' InventoryReorderAdvice is listed under the sales module, not the inventory
                ' module. It appears only when the sales tree is loaded and the user holds its own
                ' privilege.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.InventoryReorderAdvice) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryReorderAdvice.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.InventoryReorderAdvice.ToString)
                End If

                ' The salesperson summary and details entries sit after the reorder advice entry,
                ' so they are shown below it in the sales tree.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesBySalespersonSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesBySalespersonSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesBySalespersonSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesBySalespersonDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesBySalespersonDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesBySalespersonDetails.ToString)
                End If

                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SalesPriceHistory) Then
                    ' Sales price history appears only in the sales tree. The purchase branch has
                    ' its own PurchasePriceHistory entry.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPriceHistory.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SalesPriceHistory.ToString)
                End If

                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.CustomerStatement) Then
                    ' CustomerStatement is the final sales check, so once it runs control leaves
                    ' the Select Case.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerStatement.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.CustomerStatement.ToString)
                End If

            ' Purchase module. A report missing from every branch stays unreachable from this
            ' tree, even when the user holds its privilege.
            Case Moduletype.MODULE_PURCHASE
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseBySupplierSummary) Then
                    ' The purchase branch runs 17 checks, so this tree holds at most 17 nodes.
                    ' Supplier entries come first, then item entries, in the same order as the
                    ' sales branch uses for customer and item.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBySupplierSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBySupplierSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseBySupplierDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBySupplierDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBySupplierDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseByItemSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseByItemSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseByItemSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseByItemDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseByItemDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseByItemDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseOrderSummary) Then
                    ' The purchase order pair mirrors the sales one, including the Report suffix
                    ' on the details member PurchaseOrderDetailsReport.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseOrderSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseOrderSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseOrderDetailsReport) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseOrderDetailsReport.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseOrderDetailsReport.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.GoodsReceiveSummary) Then
                    ' The goods receive summary is written directly before GRNCost, so the two are
                    ' adjacent when both are granted.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GoodsReceiveSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GoodsReceiveSummary.ToString)
                End If
                ' GRNCost follows the same name pairing as the other entries. Its privilege member
                ' and its report name member must both keep this exact name.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.GRNCost) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GRNCost.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GRNCost.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseBillSummary) Then
                    ' The bill pair uses a singular details member, PurchaseBillDetail, while the
                    ' supplier payment pair below uses SupplierPaymentDetails. Each name must
                    ' match its enum member exactly.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBillSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBillSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseBillDetail) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBillDetail.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseBillDetail.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SupplierPaymentSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierPaymentSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierPaymentSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SupplierPaymentDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierPaymentDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierPaymentDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.GoodsRejectSummary) Then
                    ' Goods reject summary is a summary-only entry, written after the supplier
                    ' payment pair.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GoodsRejectSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.GoodsRejectSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SupplierList) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierList.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierList.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchasePriceHistory) Then
                    ' Purchase price history and the average moving report follow SupplierList,
                    ' near the end of the purchase branch.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchasePriceHistory.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchasePriceHistory.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.PurchaseAverageMovingReport) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseAverageMovingReport.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.PurchaseAverageMovingReport.ToString)
                End If

                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.SupplierStatement) Then
                    ' SupplierStatement is the last purchase check, just as CustomerStatement is
                    ' last in the sales branch.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierStatement.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.SupplierStatement.ToString)
                End If
            ' Item module. LocationList is listed here, while the location based stock reports,
            ' InventoryEmptyLocation and InventoryLocationQuantity, are listed under the inventory
            ' module.
            Case Moduletype.MODULE_ITEM
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ItemMasterSummary) Then
                    ' The item branch runs 6 checks, so this tree holds at most 6 nodes, with
                    ' ItemMasterSummary at index 0 when granted.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemMasterSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemMasterSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ItemUOMConversionSummary) Then
                    ' Unit of measure conversion, grouping and alternate item summaries each have
                    ' their own privilege and follow the master summary in this order.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemUOMConversionSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemUOMConversionSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ItemGroupingSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemGroupingSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemGroupingSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.AlternateItemSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AlternateItemSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AlternateItemSummary.ToString)
                End If
                ' LocationList is shown only in the item tree, so hiding or moving the item module
                ' also hides this report.
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.LocationList) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.LocationList.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.LocationList.ToString)
                End If

                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.ItemFixedLocationSummary) Then
                    ' ItemFixedLocationSummary is the last item check and comes after
                    ' LocationList.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemFixedLocationSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.ItemFixedLocationSummary.ToString)
                End If
            ' Utility module: audit trail, alerts and the frequency summaries. It uses the same
            ' rules as the other branches, so users without any of these privileges get an empty
            ' tree.
            Case Moduletype.MODULE_UTILITY
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.AuditTrail) Then
                    ' The utility branch runs 8 checks, so this tree holds at most 8 nodes.
                    ' AuditTrail takes index 0 when granted.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AuditTrail.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AuditTrail.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.AlertSummary) Then
                    ' Alert summary and alert details are separate privileges, so a user may see
                    ' either one alone.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AlertSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AlertSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.AlertDetails) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AlertDetails.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.AlertDetails.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.FrequencyOfItemSummary) Then
                    ' The four frequency summaries are written item, location, item to location,
                    ' then location to item, and they appear in that order.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.FrequencyOfLocationSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.FrequencyOfItemToLocationSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemToLocationSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfItemToLocationSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.FrequencyOfLocationToItemSummary) Then
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationToItemSummary.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfLocationToItemSummary.ToString)
                End If
                If f.acPin.IsPrivilegesCodeAllowed(UIPrivileges.ePrivileges.FrequencyOfOperationTask) Then
                    ' FrequencyOfOperationTask is the last utility check and the last block of the
                    ' method. After it, End Select is reached and the tree keeps whatever nodes
                    ' were added.
                    tvreport.Nodes.Add(General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfOperationTask.ToString)).ToolTipText = General.xform.GetReportListForm().RenameText(XtraFrmReportList.ReportNameList.FrequencyOfOperationTask.ToString)
                End If
        End Select
    End Sub

#End Region


End Class

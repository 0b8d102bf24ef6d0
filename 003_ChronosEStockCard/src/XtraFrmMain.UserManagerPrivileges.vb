' Trims the main form's navigation trees to the modules the signed-in user may read. A single
' method works through the operation, sales, purchasing, report-centre and utilities groups in
' turn. For each module it asks Privileges.IsPrivilegesCodeAllowed about that module's reading
' code. When the answer is no, it removes the module's node from the group's tree and, for most
' modules, passes the module's tab page to CloseTabPage. Sales and purchasing visibility is set
' here from My.Settings.package_module before their checks run, while the other groups are checked
' only when they are already visible or enabled. The method only removes nodes, so calling it
' again for a user with more rights does not bring back nodes removed earlier.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports eStockCard3.clsActivationManager
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmMain
    Inherits XtraForm

#Region "UserPrivileges"

    ''' <summary>
    ''' Returns nothing; its only effects are the nodes it removes and the tab pages it closes. Each
    ''' check follows one pattern: if a reading code is denied, it removes the node keyed by a
    ''' TagNameConstants value and then closes that module's tab page. Most checks first test the
    ''' node for Nothing, so a second run, or a tree that never held the node, does nothing for that
    ''' module. The sales and purchasing checks have no such test, so they rely on their nodes being
    ''' present whenever the group is visible.
    ''' </summary>
    Public Sub SetupMenuAccessLevelByUserManagerPrivileges()
        ' Operation modules are checked only while their nav group is visible; a hidden group
        ' keeps all its nodes untouched.
        If NavBarGroupOperation.Visible = True Then
            ' Example: if the user lacks the accrual reading code, the ACCRUAL_BENEFIT node is
            ' taken out of tvOperation and TpLock is closed. If the node was already gone, TpLock
            ' is left as it is, because the close sits inside the node test.
            If Not Privileges.IsPrivilegesCodeAllowed(OP_Accrual_Benefit_Reading) Then
                If tvOperation.Nodes(TagNameConstants.OperationGroupNodes.ACCRUAL_BENEFIT) IsNot Nothing Then
                    tvOperation.Nodes(TagNameConstants.OperationGroupNodes.ACCRUAL_BENEFIT).Remove()
                    CloseTabPage(TpLock)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(OP_Issuance_Benefit_Reading) Then
                If tvOperation.Nodes(TagNameConstants.OperationGroupNodes.ISSUANCE_BENEFIT) IsNot Nothing Then
                    tvOperation.Nodes(TagNameConstants.OperationGroupNodes.ISSUANCE_BENEFIT).Remove()
                    CloseTabPage(TpUnlock)
                End If
            End If


            If Not Privileges.IsPrivilegesCodeAllowed(OP_Stock_Take_Reading) Then
                If tvOperation.Nodes(TagNameConstants.OperationGroupNodes.STOCKTAKE) IsNot Nothing Then
                    tvOperation.Nodes(TagNameConstants.OperationGroupNodes.STOCKTAKE).Remove()
                    CloseTabPage(TpStockTake)
                End If
            End If

            ' This viewer uses its own code, OP_OpAlertMessageViewer_Reading, separate from the
            ' report-centre viewer checked further down with RC_AlertMessageViewer_Reading.
            If Not Privileges.IsPrivilegesCodeAllowed(OP_OpAlertMessageViewer_Reading) Then
                If tvOperation.Nodes(TagNameConstants.OperationGroupNodes.OPERATION_ALERT_MSG_VIEWER) IsNot Nothing Then
                    tvOperation.Nodes(TagNameConstants.OperationGroupNodes.OPERATION_ALERT_MSG_VIEWER).Remove()
                    CloseTabPage(TpOpAlertMsgViewer)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(OP_Stock_Transfer_Reading) Then
                If tvOperation.Nodes(TagNameConstants.OperationGroupNodes.STOCK_TRANSFER) IsNot Nothing Then
                    tvOperation.Nodes(TagNameConstants.OperationGroupNodes.STOCK_TRANSFER).Remove()
                    CloseTabPage(TpStockTansfer)
                End If
            End If
        End If

        'set sales modules visibility
        If My.Settings.package_module = "pc" Or My.Settings.package_module = "lite" Then
            ' Sales is shown only for the "pc" and "lite" package values; any other value hides
            ' the whole group, and then none of the sales checks below run. The assignment happens
            ' on every call, so it replaces whatever visibility the group had before.
            NavBarGroupSales.Visible = True
        Else
            NavBarGroupSales.Visible = False
        End If

        ' The visibility set just above decides this branch, so the package setting, not any
        ' earlier state of the group, controls whether sales privileges are applied.
        If NavBarGroupSales.Visible Then
            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Quotation_Reading) Then
                ' Remove is called on the looked-up node with no Nothing test, so the
                ' SALES_QUOTATION node must exist in tvSales whenever the group is visible; the
                ' same holds for every sales node below.
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SALES_QUOTATION).Remove()
                CloseTabPage(TpSalesQuote)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Order_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SALES_ORDER).Remove()
                CloseTabPage(TpSalesOrder)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Order_Picking_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SALES_PICKING).Remove()
                CloseTabPage(TpSalesPicking)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Order_Packing_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.PACKING_LIST).Remove()
                CloseTabPage(TpSalesPackList)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Shipping_Doc_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SHIPPING_LIST).Remove()
                CloseTabPage(TpSalesShipping)
            End If

            ' SLSC_Sales_Shipping_Reading maps to the SALES_DELIVERY node and
            ' TpSalesDeliveryOrder, while the shipping-list node uses
            ' SLSC_Sales_Shipping_Doc_Reading just above.
            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Shipping_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SALES_DELIVERY).Remove()
                CloseTabPage(TpSalesDeliveryOrder)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Invoice_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SALES_INVOICE).Remove()
                CloseTabPage(TpSalesInvoice)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Sales_Return_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.SALES_RETURN).Remove()
                CloseTabPage(TpSalesReturn)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Cash_Sales_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.CASH_SALES).Remove()
                CloseTabPage(TpCashSales)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(SLSC_Rcv_Pay_Reading) Then
                tvSales.Nodes(TagNameConstants.SalesGroupNodes.RECEIVE_PAY).Remove()
                CloseTabPage(TpSalesReceivePay)
            End If
        End If

        'set purchasing modules visibility
        If My.Settings.package_module = "pc" Or My.Settings.package_module = "lite" Then
            ' Purchasing follows the same package rule as sales, computed again from the setting:
            ' "pc" or "lite" show it, and anything else hides it and skips its checks.
            NavBarGroupPurchasing.Visible = True
        Else
            NavBarGroupPurchasing.Visible = False
        End If

        If NavBarGroupPurchasing.Visible Then
            ' As with sales, these lookups are not tested for Nothing, so each purchasing node
            ' must be in tvPurchasing when the group is visible.
            If Not Privileges.IsPrivilegesCodeAllowed(PCSI_Purchase_Order_Reading) Then
                tvPurchasing.Nodes(TagNameConstants.PurchasingGroupNodes.PURCHASE_ORDER).Remove()
                CloseTabPage(TpPurchaseOrder)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(PCSI_Pur_Receive_Reading) Then
                tvPurchasing.Nodes(TagNameConstants.PurchasingGroupNodes.GOOD_RECEIVING).Remove()
                CloseTabPage(TpGoodsReceiving)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(PCSI_Payment_Reading) Then
                tvPurchasing.Nodes(TagNameConstants.PurchasingGroupNodes.PURCHASE_PAYMENT).Remove()
                CloseTabPage(TpPurchasePayment)
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(PCSI_Pur_Return_Reading) Then
                tvPurchasing.Nodes(TagNameConstants.PurchasingGroupNodes.GOOD_RETURN).Remove()
                CloseTabPage(TpGoodsReturn)
            End If

            ' PCSI_Purchase_Invoice_Reading governs the PURCHASE_BILL node and TpPurchaseBill.
            If Not Privileges.IsPrivilegesCodeAllowed(PCSI_Purchase_Invoice_Reading) Then
                tvPurchasing.Nodes(TagNameConstants.PurchasingGroupNodes.PURCHASE_BILL).Remove()
                CloseTabPage(TpPurchaseBill)
            End If
        End If

        'set rc modules visibility

        If (NavBarGrpContainerRC.Enabled) Then
            ' The report-centre checks run only when the RC container is enabled, tested on
            ' Enabled rather than on Visible as for the operation group. REPORT_GENERATOR_SETTING
            ' is looked up at the top level of tvRC, while the next group of RC nodes sits under
            ' the REPORT_CENTER_NODE_ID node.
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Report_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.REPORT_GENERATOR_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.REPORT_GENERATOR_SETTING).Remove()
                    CloseTabPage(TpReportGeneratorSetting)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Report_Setting_Extend_Reading) Then
                ' A tree without the REPORT_CENTER_NODE_ID node has none of its children to remove.
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.DATA_EXTEND_SELECTION)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.DATA_EXTEND_SELECTION).Remove()
                    CloseTabPage(TpDataExtendSelection)
                End If
            End If
            ' Each child of the report-centre node uses the same lookup. The ?. test yields
            ' Nothing both when the parent is missing and when the child is, and the following
            ' line, without ?., runs only after both were found.
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Report_Template_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.REPORT_TEMPLATE_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.REPORT_TEMPLATE_SETTING).Remove()
                    CloseTabPage(TpReportTemplateSetting)
                End If
            End If
            If Not (Privileges.IsPrivilegesCodeAllowed(RC_RCCust_Report_Setting_Reading)) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.REPORT_GENERATOR_SETTING_CUST)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.REPORT_GENERATOR_SETTING_CUST).Remove()
                    CloseTabPage(TpReportGeneratorSettingCust)
                End If
            End If

            ' RC_RCCust_Report_Setting_Extend_Reading controls the REPORT_GENERATOR_SETTING_G2
            ' node and its tab page.
            If Not (Privileges.IsPrivilegesCodeAllowed(RC_RCCust_Report_Setting_Extend_Reading)) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.REPORT_GENERATOR_SETTING_G2)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.REPORT_GENERATOR_SETTING_G2).Remove()
                    CloseTabPage(TpReportGeneratorSettingG2)
                End If
            End If
            If Not (Privileges.IsPrivilegesCodeAllowed(RC_DashBoard_Setting_Reading)) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.DASHBOARD_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.DASHBOARD_SETTING).Remove()
                    CloseTabPage(TpDashboardSetting)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_AlertMessage_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_SETTING).Remove()
                    CloseTabPage(TpAlertMsgSetting)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(RC_EventSetting_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.EVENT_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.EVENT_SETTING).Remove()
                    CloseTabPage(TpEventSetting)
                End If
            End If

            ' OPERATION_ALERT_MSG_RULE_ENGINE is looked up at the top level of tvRC, not under
            ' REPORT_CENTER_NODE_ID. If the node were moved under that parent, this test would
            ' find Nothing and the node would stay in the tree.
            If Not Privileges.IsPrivilegesCodeAllowed(RC_AlertMessage_Rule_Engine_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_RULE_ENGINE)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_RULE_ENGINE).Remove()
                    CloseTabPage(TpAlertMsgRuleEngine)
                End If
            End If

            ' RC_EventSetting_Reading governs ALERT_EVENT_SETTING, distinct from
            ' RC_EventSetting_Setting_Reading above, which governs EVENT_SETTING.
            If Not Privileges.IsPrivilegesCodeAllowed(RC_EventSetting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.ALERT_EVENT_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.ALERT_EVENT_SETTING).Remove()
                    CloseTabPage(TpAlertEventSetting)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(RC_Alert_Event_Log_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.ALERT_EVENT_LOG)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.ALERT_EVENT_LOG).Remove()
                    CloseTabPage(TpAlertEventLog)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(RC_AlertMessage_Patch_Desc_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_PATCHED)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_PATCHED).Remove()
                    CloseTabPage(TpAlertMsgPatched)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(RC_AlertMsg_Advance_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_SETTING_ADVANCED)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_SETTING_ADVANCED).Remove()
                    CloseTabPage(TpAlertMsgSettingAdvanced)
                End If
            End If
            ' The advanced-settings code is checked a second time for the G2 node. That node's key
            ' comes from OperationGroupNodes, but it is searched for under the report-centre node,
            ' and no tab page is closed for it.
            If Not Privileges.IsPrivilegesCodeAllowed(RC_AlertMsg_Advance_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID)?.Nodes(TagNameConstants.OperationGroupNodes.OPERATION_ALERT_MSG_SETTING_ADVANCED_G2)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.REPORT_CENTER_NODE_ID).Nodes(TagNameConstants.OperationGroupNodes.OPERATION_ALERT_MSG_SETTING_ADVANCED_G2).Remove()
                End If
            End If
            ' From here to the end of the RC block, every node is looked up at the top level of
            ' tvRC rather than under the report-centre node.
            If Not Privileges.IsPrivilegesCodeAllowed(RC_System_Alert_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.SYSTEM_ALERT_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.SYSTEM_ALERT_SETTING).Remove()
                    CloseTabPage(TpSystemAlertSetting)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(RC_AlertMessageViewer_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_VIEWER)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.OPERATION_ALERT_MSG_VIEWER).Remove()
                    CloseTabPage(TpAlertMsgViewer)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Report_Data_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.REPORT_DATA_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.REPORT_DATA_SETTING).Remove()
                    CloseTabPage(TpReportDataSetting)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Report_Dictionary_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.REPORT_DICTIONARY)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.REPORT_DICTIONARY).Remove()
                    CloseTabPage(TpReportDictionary)
                End If
            End If

            If Not Privileges.IsPrivilegesCodeAllowed(RC_MsgSetting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.MESSAGE_TEMPLATE_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.MESSAGE_TEMPLATE_SETTING).Remove()
                    CloseTabPage(TpMessageTemplateSetting)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Data_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.DATA_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.DATA_SETTING).Remove()
                    CloseTabPage(TpDataSetting)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Synch_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.SYNCH_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.SYNCH_SETTING).Remove()
                    CloseTabPage(TpSynchSetting)
                End If
            End If
            If Not Privileges.IsPrivilegesCodeAllowed(RC_Trigger_Setting_Reading) Then
                If (tvRC.Nodes(TagNameConstants.RCGroupNodes.TRIGGER_SETTING)) IsNot Nothing Then
                    tvRC.Nodes(TagNameConstants.RCGroupNodes.TRIGGER_SETTING).Remove()
                    CloseTabPage(TpTriggerSetting)
                End If
            End If
        End If

        'start Utilities
        If NavBarGrpContainerUtil.Enabled Then
            ' Utilities checks run only when the utilities container is enabled. Every utility
            ' node is searched for under the UTIL node of tvUtil, so the ?. lookups give Nothing
            ' for all of them if UTIL is missing.
            If Not Privileges.IsPrivilegesCodeAllowed(UT_Barcode_Config_Reading) Then
                If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.BARCODE_CONFIG)) IsNot Nothing Then
                    tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.BARCODE_CONFIG).Remove()
                    CloseTabPage(TpBarcodeConfig)
                End If
            End If
            ' UT_Barcode_Config_Reading also governs the STOCKCARD_BARCODE node, so one denial
            ' removes both barcode nodes, and only TpBarcodeConfig has a tab page closed.
            If Not Privileges.IsPrivilegesCodeAllowed(UT_Barcode_Config_Reading) Then
                If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.STOCKCARD_BARCODE)) IsNot Nothing Then
                    tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.STOCKCARD_BARCODE).Remove()
                End If
            End If
            ' UT_Quick_Action_Reading decides the LABEL_REPRINT node here and the QUICK_ACTIONS
            ' node further down, so one denial removes both.
            If Not Privileges.IsPrivilegesCodeAllowed(UT_Quick_Action_Reading) Then
                If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.LABEL_REPRINT)) IsNot Nothing Then
                    tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.LABEL_REPRINT).Remove()
                    CloseTabPage(TpLabelReprint)
                End If
            End If

            ' This outer test skips the whole block when UTIL is absent; none of the four nodes
            ' removed inside it has a tab page closed.
            If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)) IsNot Nothing Then
                ' The PAYMENT node is tied to UT_User_Config_Reading, and the next three checks
                ' each pair one code with one node.
                If Not Privileges.IsPrivilegesCodeAllowed(UT_User_Config_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.PAYMENT)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.PAYMENT).Remove()
                    End If
                End If
                If Not Privileges.IsPrivilegesCodeAllowed(SQL_Data_Manager_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.SQLMANAGER)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.SQLMANAGER).Remove()
                    End If
                End If
                If Not Privileges.IsPrivilegesCodeAllowed(UT_Tools_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.FTC_SYSTEM_TOOLS)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.FTC_SYSTEM_TOOLS).Remove()
                    End If
                End If
                If Not Privileges.IsPrivilegesCodeAllowed(UT_Data_Migration_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.DATA_MIGRATION)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.DATA_MIGRATION).Remove()
                    End If
                End If
            End If

            ' Reading UTIL's Nodes through ?. gives Nothing when UTIL itself is missing, so this
            ' guard skips the block in the same case as the plain UTIL tests around it.
            If tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes IsNot Nothing Then
                If Not Privileges.IsPrivilegesCodeAllowed(UT_Quick_Action_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.QUICK_ACTIONS)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.QUICK_ACTIONS).Remove()
                    End If
                End If
            End If

            ' LABEL_TEMPLATE is removed without closing any tab page.
            If tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes IsNot Nothing Then
                If Not Privileges.IsPrivilegesCodeAllowed(UT_Label_Template_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.LABEL_TEMPLATE)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.LABEL_TEMPLATE).Remove()
                    End If
                End If
            End If

            ' The label designer and stock edit are the two nodes in these last guarded blocks
            ' whose removal also closes a tab page.
            If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)) IsNot Nothing Then
                If Not Privileges.IsPrivilegesCodeAllowed(UT_PDA_Label_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.LBL_DESIGNER)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.LBL_DESIGNER).Remove()
                        CloseTabPage(TpLabelDesigner)
                    End If
                End If
            End If

            ' STOCK_EDIT is the last check. Nodes the user is allowed to read stay in every tree
            ' exactly as they were before the call.
            If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)) IsNot Nothing Then
                If Not Privileges.IsPrivilegesCodeAllowed(UT_Edit_Stock_Reading) Then
                    If (tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL)?.Nodes(TagNameConstants.UtilitiesGroupNodes.STOCK_EDIT)) IsNot Nothing Then
                        tvUtil.Nodes(TagNameConstants.UtilitiesGroupNodes.UTIL).Nodes(TagNameConstants.UtilitiesGroupNodes.STOCK_EDIT).Remove()
                        CloseTabPage(TpStockEdit)
                    End If
                End If
            End If
        End If

        'end Utilities

    End Sub

#End Region

End Class

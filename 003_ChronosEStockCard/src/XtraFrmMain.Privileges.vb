' The privilege codes the main window checks before it shows a screen's node and tab (each code is
' its own name, as the user manager stores the granted codes), the signed-in user whose codes they
' are, the licence whose modules the trees show, and the tab pages of the resource-centre settings screens it closes when a code is denied.
Partial Public Class XtraFrmMain

    ''' <summary>
    ''' Reads the global g_CurrentUser on every access instead of keeping a copy, so each privilege
    ''' check uses whatever user manager the global holds at that moment.
    ''' </summary>
    Private ReadOnly Property Privileges As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' Returns the same g_CurrentUser object as Privileges under a second name, so the two can be
    ''' used interchangeably and neither keeps state of its own.
    ''' </summary>
    Private ReadOnly Property CsPrivilege As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>The licence manager whose module codes decide which nodes stay.</summary>
    Private ReadOnly Property CsLib As Licensing.clsLicenseManager
        Get
            ' Read from g_LicenseManager afresh on each access, so a licence manager later
            ' assigned to that global is seen by the next check.
            Return g_LicenseManager
        End Get
    End Property

    ''' <summary>
    ''' Each value is spelled exactly like its constant name, and granted codes are matched by this
    ''' text, so editing a value without the same change in the stored codes stops that code from
    ''' matching; the list is kept in alphabetical order.
    ''' </summary>
    Private Const OP_Accrual_Benefit_Reading As String = "OP_Accrual_Benefit_Reading"
    Private Const OP_Issuance_Benefit_Reading As String = "OP_Issuance_Benefit_Reading"
    Private Const OP_OpAlertMessageViewer_Reading As String = "OP_OpAlertMessageViewer_Reading"
    Private Const OP_Stock_Take_Reading As String = "OP_Stock_Take_Reading"
    Private Const OP_Stock_Transfer_Reading As String = "OP_Stock_Transfer_Reading"
    Private Const PCSI_Payment_Reading As String = "PCSI_Payment_Reading"
    Private Const PCSI_Pur_Receive_Reading As String = "PCSI_Pur_Receive_Reading"
    Private Const PCSI_Pur_Return_Reading As String = "PCSI_Pur_Return_Reading"
    Private Const PCSI_Purchase_Invoice_Reading As String = "PCSI_Purchase_Invoice_Reading"
    Private Const PCSI_Purchase_Order_Reading As String = "PCSI_Purchase_Order_Reading"
    ''' <summary>
    ''' The RC_ group holds 21 codes while 22 tab page fields are declared below, so codes and pages
    ''' do not pair one to one by count or by name.
    ''' </summary>
    Private Const RC_AlertMessageViewer_Reading As String = "RC_AlertMessageViewer_Reading"
    Private Const RC_AlertMessage_Patch_Desc_Reading As String = "RC_AlertMessage_Patch_Desc_Reading"
    Private Const RC_AlertMessage_Rule_Engine_Reading As String = "RC_AlertMessage_Rule_Engine_Reading"
    Private Const RC_AlertMessage_Setting_Reading As String = "RC_AlertMessage_Setting_Reading"
    Private Const RC_AlertMsg_Advance_Setting_Reading As String = "RC_AlertMsg_Advance_Setting_Reading"
    Private Const RC_Alert_Event_Log_Reading As String = "RC_Alert_Event_Log_Reading"
    Private Const RC_DashBoard_Setting_Reading As String = "RC_DashBoard_Setting_Reading"
    Private Const RC_Data_Setting_Reading As String = "RC_Data_Setting_Reading"
    Private Const RC_EventSetting_Reading As String = "RC_EventSetting_Reading"
    Private Const RC_EventSetting_Setting_Reading As String = "RC_EventSetting_Setting_Reading"
    Private Const RC_MsgSetting_Reading As String = "RC_MsgSetting_Reading"
    Private Const RC_RCCust_Report_Setting_Extend_Reading As String = "RC_RCCust_Report_Setting_Extend_Reading"
    Private Const RC_RCCust_Report_Setting_Reading As String = "RC_RCCust_Report_Setting_Reading"
    Private Const RC_Report_Data_Setting_Reading As String = "RC_Report_Data_Setting_Reading"
    Private Const RC_Report_Dictionary_Reading As String = "RC_Report_Dictionary_Reading"
    Private Const RC_Report_Setting_Extend_Reading As String = "RC_Report_Setting_Extend_Reading"
    Private Const RC_Report_Setting_Reading As String = "RC_Report_Setting_Reading"
    Private Const RC_Report_Template_Setting_Reading As String = "RC_Report_Template_Setting_Reading"
    Private Const RC_Synch_Setting_Reading As String = "RC_Synch_Setting_Reading"
    Private Const RC_System_Alert_Setting_Reading As String = "RC_System_Alert_Setting_Reading"
    Private Const RC_Trigger_Setting_Reading As String = "RC_Trigger_Setting_Reading"
    Private Const SLSC_Cash_Sales_Reading As String = "SLSC_Cash_Sales_Reading"
    Private Const SLSC_Rcv_Pay_Reading As String = "SLSC_Rcv_Pay_Reading"
    Private Const SLSC_Sales_Invoice_Reading As String = "SLSC_Sales_Invoice_Reading"
    Private Const SLSC_Sales_Order_Packing_Reading As String = "SLSC_Sales_Order_Packing_Reading"
    Private Const SLSC_Sales_Order_Picking_Reading As String = "SLSC_Sales_Order_Picking_Reading"
    Private Const SLSC_Sales_Order_Reading As String = "SLSC_Sales_Order_Reading"
    Private Const SLSC_Sales_Quotation_Reading As String = "SLSC_Sales_Quotation_Reading"
    Private Const SLSC_Sales_Return_Reading As String = "SLSC_Sales_Return_Reading"
    Private Const SLSC_Sales_Shipping_Doc_Reading As String = "SLSC_Sales_Shipping_Doc_Reading"
    Private Const SLSC_Sales_Shipping_Reading As String = "SLSC_Sales_Shipping_Reading"
    Private Const SQL_Data_Manager_Reading As String = "SQL_Data_Manager_Reading"
    Private Const UT_Barcode_Config_Reading As String = "UT_Barcode_Config_Reading"
    Private Const UT_Data_Migration_Reading As String = "UT_Data_Migration_Reading"
    Private Const UT_Edit_Stock_Reading As String = "UT_Edit_Stock_Reading"
    Private Const UT_Label_Template_Reading As String = "UT_Label_Template_Reading"
    Private Const UT_PDA_Label_Reading As String = "UT_PDA_Label_Reading"
    Private Const UT_Quick_Action_Reading As String = "UT_Quick_Action_Reading"
    Private Const UT_Tools_Reading As String = "UT_Tools_Reading"
    Private Const UT_User_Config_Reading As String = "UT_User_Config_Reading"

    ''' <summary>
    ''' Declared without New, so each page field is Nothing until code elsewhere assigns it, and any
    ''' code that closes or removes one has to allow for a page that was never created.
    ''' </summary>
    Private TpAlertEventLog As DevExpress.XtraTab.XtraTabPage
    Private TpAlertMsgPatched As DevExpress.XtraTab.XtraTabPage
    Private TpAlertMsgRuleEngine As DevExpress.XtraTab.XtraTabPage
    Private TpAlertMsgSetting As DevExpress.XtraTab.XtraTabPage
    Private TpAlertMsgSettingAdvanced As DevExpress.XtraTab.XtraTabPage
    Private TpAlertMsgViewer As DevExpress.XtraTab.XtraTabPage
    Private TpBarcodeConfig As DevExpress.XtraTab.XtraTabPage
    Private TpDashboardSetting As DevExpress.XtraTab.XtraTabPage
    Private TpDataExtendSelection As DevExpress.XtraTab.XtraTabPage
    Private TpDataSetting As DevExpress.XtraTab.XtraTabPage
    Private TpEventSetting As DevExpress.XtraTab.XtraTabPage
    Private TpLabelDesigner As DevExpress.XtraTab.XtraTabPage
    Private TpMessageTemplateSetting As DevExpress.XtraTab.XtraTabPage
    Private TpReportDataSetting As DevExpress.XtraTab.XtraTabPage
    Private TpReportDictionary As DevExpress.XtraTab.XtraTabPage
    Private TpReportGeneratorSetting As DevExpress.XtraTab.XtraTabPage
    Private TpReportGeneratorSettingCust As DevExpress.XtraTab.XtraTabPage
    Private TpReportGeneratorSettingG2 As DevExpress.XtraTab.XtraTabPage
    Private TpReportTemplateSetting As DevExpress.XtraTab.XtraTabPage
    Private TpSynchSetting As DevExpress.XtraTab.XtraTabPage
    Private TpSystemAlertSetting As DevExpress.XtraTab.XtraTabPage
    Private TpTriggerSetting As DevExpress.XtraTab.XtraTabPage

End Class

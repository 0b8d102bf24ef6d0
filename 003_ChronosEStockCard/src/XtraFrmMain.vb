' Holds the state of the application's main window as fields of a DevExpress XtraForm: the
' buttons, label and layout items of a trial panel, child forms, user controls, report viewers,
' the XtraTabPage objects that host them, and the text for navigation groups and items. Most
' hosted screens are held as a pair of fields, a control or form plus its tab page, linked only by
' a shared name suffix such as SalesOrder in syn_ctrl_SalesOrder and syn_tp_SalesOrder. Other
' parts of this partial class read and write the fields, and other classes can reach the Public
' and Friend ones, so together they are state shared by all that code. The only member with code
' is the read-only property ctrlMonthEnd, which passes on whatever ctrlMonthEndReport holds when
' it is read.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' This part of the form only declares fields and initialises none of them, so every field
    ''' below is Nothing until assigned and must be checked before use. The container holds the
    ''' form's non-control components, which the designer pattern disposes with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in this class attach to the button's events;
    ''' assigning a different button to the field moves those handlers to the new instance and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents btnExtendTrial As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnBuy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnActivate As DevExpress.XtraEditors.SimpleButton
    ''' <summary>
    ''' The label is a control, while the LayoutControlItem fields below are layout cells; which
    ''' control each cell holds is set where the layout is built, so the names alone do not tie an
    ''' item to a button or label.
    ''' </summary>
    Friend WithEvents lblRemainDays As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lycctrlRemainDays As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycctrlActivate As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The numbered names LayoutControlItem2 and LayoutControlItem3 say nothing about their
    ''' content, so the layout itself must be checked before changing either one.
    ''' </summary>
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' An EmptySpaceItem takes up room in the layout and holds no control.
    ''' </summary>
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem

#Region "Form UserManager and Alert configuration "
    ''' <summary>
    ''' Public fields can be set from any other class, so a Nothing check is needed at every use,
    ''' not only before this form's own setup.
    ''' </summary>
    Public frmAlertConfig As XtraFrmAlertConfiguration
    Public frmAlertModule As XtraFrmAlertModule
    Public frmUserManager As XtraFrmUserManager
#End Region
#Region "Master form"
    ''' <summary>
    ''' No field with an OUT suffix sits beside this form, but TpOUT below is a public page whose
    ''' name matches it; the two are set separately.
    ''' </summary>
    Public frmOUTScreen As XtraFrmRetrieve
    ''' <summary>
    ''' frmPurchasePrice and frmItemSellingPrice have the same type, as do syn_frm_purchase_price
    ''' and syn_frm_selling_price. Only the field decides which price list a form stands for, so the
    ''' compiler will not catch the two being swapped.
    ''' </summary>
    Public frmPurchasePrice As XtraFrmProductPrice
    Public frmItemSellingPrice As XtraFrmProductPrice
    ''' <summary>
    ''' frmLocationMaintenance and the private syn_operation_location_maintenance further down are
    ''' separate fields of different types, so assigning one does not affect the other.
    ''' </summary>
    Public frmLocationMaintenance As XtraFrmLocationMaintenance
    Public frmStockReserve As XtraFrmStkReserve
    Public frmStockRelease As XtraFrmStockRelease
    ''' <summary>
    ''' frmLabelListing and syn_frm_label_listing are separate fields of the same type, and either
    ''' can be Nothing while the other is set.
    ''' </summary>
    Public frmLabelListing As XtraFrmLabelSummary
    Public frmLabelDesigner As XtraFrmLabelDesigner
    Public frmLabelReprint As XtraFrmLabelReprint
    ''' <summary>
    ''' TpLabelReprint matches frmLabelReprint by name only, and either can hold a value while the
    ''' other is Nothing.
    ''' </summary>
    Public TpLabelReprint As DevExpress.XtraTab.XtraTabPage
    Public frmStockTakeAdjustment As XtraFrmStockTake
    ''' <summary>
    ''' frmAlertViewer and frmOpAlerMsgViewer further down are separate fields of the same viewer
    ''' type. Setting one leaves the other unchanged.
    ''' </summary>
    Public frmAlertViewer As XtraFrmAlertMessageViewer
    ''' <summary>
    ''' These public page fields can be replaced from outside the form, so code here that reads one
    ''' cannot rely on it still holding the page it assigned earlier.
    ''' </summary>
    Public TpIN As DevExpress.XtraTab.XtraTabPage
    Public TpOUT As DevExpress.XtraTab.XtraTabPage
    Public TpLock As DevExpress.XtraTab.XtraTabPage
    Public TpUnlock As DevExpress.XtraTab.XtraTabPage
    Public TpStockTake As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The name is spelled TpStockTansfer, and references must use that spelling, although Visual
    ''' Basic ignores case. By name it matches frmStockTransfer further down, but nothing here links
    ''' the two.
    ''' </summary>
    Public TpStockTansfer As DevExpress.XtraTab.XtraTabPage
    Public TpAlertEventSetting As DevExpress.XtraTab.XtraTabPage
    Public TpStockEdit As DevExpress.XtraTab.XtraTabPage
#End Region
#Region "Utilities form"
    ''' <summary>
    ''' The form field is Public while its page field, syn_tp_Abtdialog, is declared with Dim and is
    ''' private, so other classes can reach the about form but not the page that hosts it.
    ''' </summary>
    Public frmAbt As XtraFrmAbout
    ''' <summary>
    ''' frmSystemSetting and syn_frm_system_setting are separate fields of the same type. The same
    ''' holds for frmUserManager with syn_frm_user_manager and for frmAlertConfig with
    ''' syn_frm_alert_configuration, so setting one leaves its twin as it was.
    ''' </summary>
    Public frmSystemSetting As XtraFrmSystemSetting
    ''' <summary>
    ''' The field name and the type name differ, so a search for the type name finds this field only
    ''' through its declaration.
    ''' </summary>
    Public frmScheduleSetting As XtraFrmDataTask
    Public frmImport As XtraFrmImport
    Public frmExport As XtraFrmExport
    Public frmStorage As XtraFrmStorage


    ''' <summary>
    ''' frmStockEdit and frmStockTransfer match TpStockEdit and TpStockTansfer by name, but each of
    ''' the four is a separate field with its own Nothing state.
    ''' </summary>
    Public frmStockEdit As XtraFrmStockEdit
    Public frmStockTransfer As XtraFrmStockTransfer
#End Region

    ''' <summary>
    ''' The list is Nothing until it is created with New, and calling Add before that throws
    ''' NullReferenceException.
    ''' </summary>
    Public ListUserCtrlCount As List(Of XtraUserCtrlImageButton)

    Private fr As clsXtraFrmMainThread
    ''' <summary>
    ''' Private, with no property exposing it here, so only code inside this class can read or
    ''' change it.
    ''' </summary>
    Private syn_str_login_status As String
#Region "UserCTRL Declaration "
    ' controls 
    Private ctrlGC As XtraUserctrlGC
    ''' <summary>
    ''' ctrlAlertDetails and the public ctrlAlertDetail further down differ by one letter but are
    ''' separate fields of the same type. Code in other classes can reach only the public one.
    ''' </summary>
    Private ctrlAlertDetails As XtraUserctrlAlertDetails
    ''' <summary>
    ''' ctrlMonthEnd and synUsrCtrl_OpMthEnd further down share a type but are separate fields, as
    ''' are ctrlOPStkTake and synUsrCtrl_OpStockTake.
    ''' </summary>
    Private ReadOnly Property ctrlMonthEnd As XtraUserCtrlMonthEnd
        Get
            ' The property reads ctrlMonthEndReport on each access, so it returns Nothing while
            ' that field is Nothing and follows any later reassignment; being ReadOnly, it cannot
            ' be assigned through.
            Return ctrlMonthEndReport
        End Get
    End Property
    Private ctrlOPStkTake As XtraUserctrlStkTake
    ''' <summary>
    ''' Dim at class level declares a Private field, so frmPDACenter and every field below that is
    ''' declared with Dim can be reached only from this class.
    ''' </summary>
    Dim frmPDACenter As XtraFrmPDACenter

    ''' <summary>
    ''' Unlike the other page fields, this name has no underscore between tp and pda, so a search
    ''' for syn_tp_ will not find it.
    ''' </summary>
    Dim syn_tppdaCenter As DevExpress.XtraTab.XtraTabPage

    Dim frmReconnect As XtraFrmReconnect


    ''' <summary>
    ''' Fully qualified because an unqualified XtraFrmMain inside this class resolves to this main
    ''' form, not to the form of the same name in the CustomReport namespace.
    ''' </summary>
    Dim rptKBox As Chronos.EStockCard.CustomReport.XtraFrmMain
#End Region
    ''' <summary>
    ''' Pairs by name with the public frmAbt; the page is private and the form is public.
    ''' </summary>
    Dim syn_tp_Abtdialog As DevExpress.XtraTab.XtraTabPage
    ' Alert Message Setting Tab page declaration
    Public TpOpAlertMsgViewer As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The field name spells Aler without a t, while TpOpAlertMsgViewer just above spells Alert in
    ''' full; references must match each spelling exactly.
    ''' </summary>
    Public frmOpAlerMsgViewer As XtraFrmAlertMessageViewer


#Region "Localization Tools 2013 03 21"
    ''' <summary>
    ''' These strings are Nothing until assigned. The &amp; operator treats Nothing as an empty
    ''' string, but calling a String method on one throws.
    ''' </summary>
    Private syn_prefix_Tree_Name As String
    '  Form Menu item localization 2013-04-10
    '   left navigation bar 
    Private syn_prefix_Group_Operations As String
    ''' <summary>
    ''' Each navigation group or item has its own string field, so text for a new menu entry needs a
    ''' new field here and code to fill it; groups use syn_prefix_Group_ and items mostly use
    ''' syn_prefix_itm_.
    ''' </summary>
    Private syn_prefix_Group_Reports As String
    Private syn_prefix_Group_Utilities As String
    Private syn_prefix_Group_Information As String
    ' -------------------GROUP --OPERATION -----------------------------------------------------
    Private syn_prefix_itm_Stock_In As String
    Private syn_prefix_itm_Stock_Out As String
    Private syn_prefix_itm_Stock_Take As String
    Private syn_prefix_itm_Stock_Transfer As String
    Private syn_prefix_itm_Stock_Edit As String
    Private syn_prefix_itm_Stock_Alert_Event_Setting As String
    Private syn_prefix_itm_stock_lock As String
    Private syn_prefix_itm_stock_Unlock As String
    ''' <summary>
    ''' Spellings such as label_pint, recipt and knowdlegebase are part of the field names, and
    ''' every reference must use them, apart from case.
    ''' </summary>
    Private syn_prefix_itm_stock_label_pint As String
    ' ----------------reports --------------------------------------------------------
    Private syn_prefix_itm_report_general_viewer As String
    Private syn_prefix_itm_report_alert_viewer As String
    '---------------Utilities ------------------------------------------ 
    Private syn_prefix_itm_group_storage As String
    Private syn_prefix_itm_ut_system_setting As String
    Private syn_prefix_itm_ut_schedule_setting As String
    Private syn_prefix_itm_master_data As String
    Private syn_prefix_itm_master_data_import As String
    Private syn_prefix_itm_master_data_export As String
    '------------------------- Master Data Items -------------------------------------------------
    ' master data group items 
    Private syn_prefix_Group_Master_Data As String
    Private syn_prefix_itm_master_location As String
    Private syn_prefix_itm_master_item_master As String
    Private syn_prefix_itm_master_UOM As String
    Private syn_prefix_itm_Master_Supplier As String
    Private syn_prefix_itm_master_packing As String
    Private syn_prefix_itm_master_customer As String
    Private syn_prefix_itm_master_Category As String
    Private syn_prefix_itm_master_Group As String
    Private syn_prefix_itm_master_price As String
    Private syn_prefix_itm_master_Selling_price As String
    Private syn_prefix_itm_master_Purchase_price As String
    Private syn_prefix_itm_master_inactive As String
    Private syn_prefix_itm_master_SrTxnType As String
    ' Information 
    Private syn_prefix_group_software_information As String
    Private syn_prefix_itm_sf_about_dialog As String
    Private syn_prefix_itm_tutorial As String
    Private syn_prefix_itm_recipt_viewer As String
    Private syn_prefix_itm_sysinfo_growth As String
    '' System setting
    Private syn_prefix_itm_ut_knowdlegebase As String
    '' Utilities 
    Private syn_prefix_itm_ut_installsampledb As String
    Private syn_prefix_itm_ut_Activate As String
    Private syn_prefix_itm_ut_Deactivate As String
    ''' <summary>
    ''' By name these four strings match the trial panel's lblRemainDays, btnExtendTrial, btnBuy and
    ''' btnActivate; a String field is not bound to any control, so a control shows this text only
    ''' after code assigns it.
    ''' </summary>
    Private syn_prefix_itm_remain_trial As String
    Private syn_prefix_itm_btn_extend_trial_Period As String
    Private syn_prefix_itm_btn_buy As String
    Private syn_prefix_itm_btn_activate As String
    ''' <summary>
    ''' This item name has no itm_ part, unlike its neighbours, so a search for syn_prefix_itm_
    ''' misses it.
    ''' </summary>
    Private syn_prefix_ut_install_pda_center As String

    Private syn_prefix_itm_ut_import_pda As String
    Private syn_prefix_itm_ut_export_pda As String
    Private syn_prefix_Group_Sales As String
    Private syn_prefix_Group_Purchasing As String
    Private syn_prefix_itm_sales_quotation As String
    Private syn_prefix_itm_sales_order As String
    Private syn_prefix_itm_sales_picking As String
    Private syn_prefix_itm_sales_packing As String
    Private syn_prefix_itm_sales_shipping As String
    Private syn_prefix_itm_sales_delivery_order As String
    Private syn_prefix_itm_sales_invoice As String
    Private syn_prefix_itm_sales_return As String
    Private syn_prefix_itm_sales_receive_payment As String
    Private syn_prefix_itm_cash_sales As String
    Private syn_prefix_itm_purchase_order As String
    Private syn_prefix_itm_goods_receiving As String
    Private syn_prefix_itm_goods_return As String
    Private syn_prefix_itm_purchase_bill As String
    Private syn_prefix_itm_purchase_payment As String
    Private syn_prefix_itm_month_end As String
    Private syn_prefix_itm_report_designer As String
    Private syn_prefix_itm_user_manager As String
    Private syn_prefix_itm_alert_configuration As String
    Private syn_prefix_itm_company_profile As String
    Private syn_prefix_itm_label_designer As String
    Private syn_prefix_itm_label_listing As String
    Private syn_prefix_itm_data_archive As String
    Private syn_prefix_itm_check_update As String
    Private syn_prefix_itm_upgrade_product As String
    Private syn_prefix_itm_product_register As String
    Private syn_prefix_itm_help As String
    Private syn_prefix_itm_stock_reserve As String
    Private syn_prefix_itm_stock_release As String
    Private syn_prefix_itm_location_maintenance As String
    Private syn_prefix_itm_pda_center As String
    Private syn_prefix_itm_reconnect As String
    '---------sales -----------

    Dim syn_ctrl_SalesOrder As XtraUserctrlGC
    ''' <summary>
    ''' Apart from synUsrCtrl_OpMthEnd, synUsrCtrl_OpStockTake and ctrlAlertDetail, the controls
    ''' from here to the rapid-form pair all share the type XtraUserctrlGC, so only the field name
    ''' tells one screen from another.
    ''' </summary>
    Dim syn_ctrl_SalesInvoice As XtraUserctrlGC
    Dim syn_Ctrl_SalesReceivePayment As XtraUserctrlGC
    Dim syn_ctrl_DeliveryOrder As XtraUserctrlGC
    Dim syn_ctrl_SalesReturn As XtraUserctrlGC
    Dim syn_ctrl_SalesPicking As XtraUserctrlGC
    ''' <summary>
    ''' This control pairs with syn_tp_OpMthEnd, although its prefix synUsrCtrl_ differs from the
    ''' syn_ctrl_ prefix used by its neighbours.
    ''' </summary>
    Dim synUsrCtrl_OpMthEnd As XtraUserCtrlMonthEnd
    Dim syn_ctrl_pos As XtraUserctrlGC
    Dim syn_ctrl_CashSalesOrder As XtraUserctrlGC
    Dim syn_ctrl_cashInvoice As XtraUserctrlGC
    Dim syn_ctrl_sales_quotation As XtraUserctrlGC
    Dim syn_ctrl_sales_Packing As XtraUserctrlGC
    Dim syn_ctrl_sales_shipping As XtraUserctrlGC
    Dim syn_ctrl_cash_sales_return As XtraUserctrlGC
    ''' <summary>
    ''' syn_ctrl_stock_take further down is a third stock-take field, of type XtraUserctrlGC, with
    ''' its own page syn_tp_stock_take, separate from synUsrCtrl_OpStockTake and syn_tp_OpStockTake.
    ''' </summary>
    Dim synUsrCtrl_OpStockTake As XtraUserctrlStkTake
    Dim syn_ctrl_purchase_order As XtraUserctrlGC
    ''' <summary>
    ''' The double n in receivinng is repeated in the page field syn_tp_purchase_receivinng, so the
    ''' pair still matches by suffix.
    ''' </summary>
    Dim syn_ctrl_purchase_receivinng As XtraUserctrlGC
    Dim syn_ctrl_cash_purchase_order As XtraUserctrlGC
    Dim syn_ctrl_purchase_return As XtraUserctrlGC
    ''' <summary>
    ''' This control is Public among private Dim fields, while syn_tp_alert_detail is private, so
    ''' other classes can reach the control but not a page field of the same suffix.
    ''' </summary>
    Public ctrlAlertDetail As XtraUserctrlAlertDetails
    Dim syn_ctrl_purchase_bill As XtraUserctrlGC
    Dim syn_ctrl_purchase_pay As XtraUserctrlGC
    Dim syn_ctrl_sales_report_slip As XtraUserctrlGC
    Dim syn_ctrl_purchase_statement As XtraUserctrlGC
    Dim syn_ctrl_sales_statement As XtraUserctrlGC
    Dim syn_ctrl_customer_list As XtraUserctrlGC
    Dim syn_ctrl_supplier_list As XtraUserctrlGC
    Dim syn_ctrl_stock_coverage As XtraUserctrlGC
    Dim syn_ctrl_stock_slow_moving As XtraUserctrlGC
    Dim syn_ctrl_stock_age As XtraUserctrlGC
    Dim syn_ctrl_stock_move As XtraUserctrlGC
    Dim syn_ctrl_sales_Analysis As XtraUserctrlGC
    Dim syn_ctrl_purchase_Analysis As XtraUserctrlGC
    Dim syn_ctrl_get_collection As XtraUserctrlGC
    Dim syn_ctrl_get_select_customer_payment As XtraUserctrlGC
    Dim syn_ctrl_get_paid As XtraUserctrlGC
    Dim syn_ctrl_get_select_supplier_paid As XtraUserctrlGC
    Dim syn_ctrl_get_item_ordered As XtraUserctrlGC
    Dim syn_ctrl_stock_take As XtraUserctrlGC
    ''' <summary>
    ''' syn_ctrl_audit_Trail and syn_ctrl_audit_trails are separate fields, as are
    ''' syn_tp_audit_Trail and syn_tp_audit_trails. Visual Basic names are case-insensitive, so a
    ''' new field whose name differs from an existing one only by case will not compile.
    ''' </summary>
    Dim syn_ctrl_audit_Trail As XtraUserctrlGC
    Dim syn_ctrl_alert_message_viewer As XtraUserctrlGC
    Dim syn_ctrl_stock_report_slip As XtraUserctrlGC
    Dim syn_ctrl_inv_trans As XtraUserctrlGC
    Dim syn_ctrl_inv_balance As XtraUserctrlGC
    Dim syn_ctrl_movement_report As XtraUserctrlGC
    Dim syn_ctrl_movement_summary As XtraUserctrlGC
    Dim syn_ctrl_batch As XtraUserctrlGC
    Dim syn_ctrl_stock_analysis As XtraUserctrlGC
    ''' <summary>
    ''' These two controls and the forms syn_frm_selling_price and syn_frm_purchase_price are
    ''' separate fields of different types, so setting one leaves the others as they were.
    ''' </summary>
    Dim syn_ctrl_Item_sell_price As XtraUserctrlGC
    Dim syn_ctrl_Item_purchase_price As XtraUserctrlGC
    Dim syn_ctrl_inv_low_stock As XtraUserctrlGC
    Dim syn_ctrl_purchase_account As XtraUserctrlGC
    Dim syn_ctrl_sales_account As XtraUserctrlGC
    Dim syn_ctrl_audit_trails As XtraUserctrlGC
    Dim syn_ctrl_stk_variance As XtraUserctrlGC
    Dim syn_ctrl_audit_trail_daily As XtraUserctrlGC
    Dim syn_ctrl_alert_configuration As XtraUserctrlGC
    Dim syn_ctrl_alert_setting As XtraUserctrlGC
    Dim syn_ctrl_stock_sales As XtraUserctrlGC
    '''' rapidForm 
    Dim syn_CtrlFrmNewCust As XtraUserctrlGC
    Dim syn_CtrlFrmNewSup As XtraUserctrlGC
#End Region

#Region "Operations UserCtrl "
    ''' <summary>
    ''' Each syn_operation_X field has a page named syn_tp_op_X, for example syn_operation_stock_in
    ''' with syn_tp_op_stock_in, so the two prefixes differ while the suffixes match.
    ''' </summary>
    Dim syn_operation_stock_in As XtraUserctrlGC
    Dim syn_operation_reserve As XtraUserctrlGC
    Dim syn_operation_location_maintenance As XtraUserctrlGC
    Dim syn_operation_item_master As XtraUserctrlGC
    Dim syn_operation_stock_out As XtraUserctrlGC
    Dim syn_operation_stock_transfer As XtraUserctrlGC
    Dim syn_operation_stock_lock As XtraUserctrlGC
    Dim syn_operation_stock_unlock As XtraUserctrlGC
    Dim syn_operation_stock_pack_pallet As XtraUserctrlGC
    ''' <summary>
    ''' The spelling relase matches syn_tp_op_stock_relase, so the pair still lines up by suffix.
    ''' </summary>
    Dim syn_operation_stock_relase As XtraUserctrlGC
    Dim syn_operation_stock_alert_setting As XtraUserctrlGC
    Dim syn_operation_stock_alert_event_setting As XtraUserctrlGC
    Dim syn_operation_reorder_purchase_order As XtraUserctrlGC
#End Region

#Region "Tab pages"
    ''' <summary>
    ''' A page field that is Nothing means no page has been assigned for it yet. The control field
    ''' with the same suffix above is a separate reference and can be set or cleared on its own.
    ''' </summary>
    Dim syn_tp_SalesOrder As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_SalesInvoice As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_SalesReceivePayment As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_DeliveryOrder As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_SalesReturn As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_SalesPicking As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The syn_tp_ pages from here down to syn_tp_stock_sales pair by suffix with the syn_ctrl_
    ''' fields above; syn_tp_OpMthEnd and syn_tp_OpStockTake instead pair with the synUsrCtrl_
    ''' fields.
    ''' </summary>
    Dim syn_tp_OpMthEnd As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_pos As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_CashSalesOrder As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_cashInvoice As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_quotation As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_Packing As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_shipping As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_cash_sales_return As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_OpStockTake As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_order As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_receivinng As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_cash_purchase_order As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_return As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_bill As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_pay As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_report_slip As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_statement As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_statement As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_customer_list As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_supplier_list As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_coverage As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_slow_moving As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_age As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_move As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_Analysis As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_Analysis As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_get_collection As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_get_select_customer_payment As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_get_paid As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_get_select_supplier_paid As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_get_item_ordered As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_take As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_audit_Trail As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_alert_message_viewer As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_report_slip As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_inv_trans As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_inv_balance As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_movement_report As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_movement_summary As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_batch As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_analysis As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_Item_sell_price As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_Item_purchase_price As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_inv_low_stock As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_purchase_account As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_sales_account As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_audit_trails As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stk_variance As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_audit_trail_daily As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' syn_tp_alert_configuration and syn_tp_alert_config further down are two separate pages; by
    ''' suffix this one matches syn_ctrl_alert_configuration, and the other sits beside the form
    ''' field syn_frm_alert_configuration.
    ''' </summary>
    Dim syn_tp_alert_configuration As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_alert_setting As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_stock_sales As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_NewCust As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_NewSup As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_in As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_reserve As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_location_maintenance As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_item_master As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_out As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_transfer As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_lock As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_unlock As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_pack_pallet As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_relase As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_alert_setting As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_stock_alert_event_setting As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_op_reorder_purchase_order As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' By suffix this page could belong to either ctrlAlertDetail or ctrlAlertDetails, and nothing
    ''' in these declarations decides which one it holds.
    ''' </summary>
    Dim syn_tp_alert_detail As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_label_listing As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' A form field placed among the tab pages; it pairs with syn_tp_label_listing just above.
    ''' </summary>
    Dim syn_frm_label_listing As XtraFrmLabelSummary
    ''' <summary>
    ''' Each syn_tp_rpt_X page has a viewer syn_viewer_X in the report viewers region, for example
    ''' syn_tp_rpt_stock_in with syn_viewer_stock_in; the fifteen suffixes match one for one.
    ''' </summary>
    Dim syn_tp_rpt_inventory As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_in As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_out As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_transfer As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_take As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_lock As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_unlock As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_stock_edit As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_alert As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_audit_trail As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_location As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_item_master As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_customer As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_supplier As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_rpt_label As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' These pages sit beside the syn_frm_ fields declared after the viewers; purchase_price,
    ''' system_setting and user_manager match exactly, selling_price matches syn_frm_selling_price,
    ''' and alert_config is shorter than alert_configuration.
    ''' </summary>
    Dim syn_tp_purchase_price As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_selling_price As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_system_setting As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_user_manager As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_alert_config As DevExpress.XtraTab.XtraTabPage
    Dim syn_tp_report_designer As DevExpress.XtraTab.XtraTabPage
#End Region

#Region "Report viewers"
    ''' <summary>
    ''' All fifteen viewers share the type XtraUserCtrlGeneralViewer, so only the field tells which
    ''' report a viewer stands for.
    ''' </summary>
    Dim syn_viewer_inventory As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_in As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_out As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_transfer As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_take As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_lock As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_unlock As XtraUserCtrlGeneralViewer
    Dim syn_viewer_stock_edit As XtraUserCtrlGeneralViewer
    Dim syn_viewer_alert As XtraUserCtrlGeneralViewer
    Dim syn_viewer_audit_trail As XtraUserCtrlGeneralViewer
    Dim syn_viewer_location As XtraUserCtrlGeneralViewer
    Dim syn_viewer_item_master As XtraUserCtrlGeneralViewer
    Dim syn_viewer_customer As XtraUserCtrlGeneralViewer
    Dim syn_viewer_supplier As XtraUserCtrlGeneralViewer
    Dim syn_viewer_label As XtraUserCtrlGeneralViewer
#End Region

    Dim syn_frm_purchase_price As XtraFrmProductPrice
    Dim syn_frm_selling_price As XtraFrmProductPrice
    Dim syn_frm_system_setting As XtraFrmSystemSetting
    Dim syn_frm_user_manager As XtraFrmUserManager
    Dim syn_frm_alert_configuration As XtraFrmAlertConfiguration

    ''' <summary>
    ''' Public, and no syn_ page field shares its name; syn_tp_report_designer is private and
    ''' matches it only loosely by name.
    ''' </summary>
    Public frmReportDesignerCenter As XtraFrmRptDesign
#Region "Sales Form "
    ''' <summary>
    ''' The public TpX and CtrlFrmX pairs are separate from the private syn_tp_ pages with similar
    ''' names; TpSalesOrder and syn_tp_SalesOrder, for example, are two fields that can hold
    ''' different pages.
    ''' </summary>
    Public TpSalesQuote As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesQuote As XtraFrmSalesQuotation
    Public TpSalesOrder As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesOrder As XtraFrmNewSalesOrder
    Public TpSalesPicking As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesPicking As XtraFrmNewPickingList
    Public TpSalesPackList As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesPackList As XtraFrmPackList
    Public TpSalesShipping As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesShipping As XtraFrmShipList
    Public TpSalesDeliveryOrder As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesDeliveryOrder As XtraFrmSalesDeliveryOrder
    Public TpSalesInvoice As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' The type name XtraFrmInvoiceNo differs from the field name, so the invoice form is found
    ''' through this field rather than by matching names.
    ''' </summary>
    Public CtrlFrmSalesInvoice As XtraFrmInvoiceNo
    Public TpSalesReturn As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesReturn As XtraFrmSalesReturn
    Public TpSalesReceivePay As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmSalesReceivePay As XtraFrmSalesReceivePayment
    Public TpCashSales As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmCashSales As XtraFrmCashSalesOrder
#End Region
#Region "Purchase Form "
    ''' <summary>
    ''' Purchasing screens follow the same TpX and CtrlFrmX pattern as the sales region, and each
    ''' field is public and can be set on its own.
    ''' </summary>
    Public TpPurchaseOrder As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmPurchaseOrder As XtraFrmPurchaseOrder
    Public TpGoodsReceiving As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmGoodsReceiving As XtraFrmGoodsReceiving
    Public TpGoodsReturn As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmGoodsReturn As XtraFrmGoodsReturn
    Public TpPurchaseBill As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmPurchaseBill As XtraFrmPurchaseBill
    Public TpPurchasePayment As DevExpress.XtraTab.XtraTabPage
    Public CtrlFrmPurchasePayment As XtraFrmPurchasePayment
#End Region
#Region "Menus"
    ''' <summary>
    ''' Each menu control is Public but its page field is a private Dim, so other classes can reach
    ''' the menu control and not the page that hosts it.
    ''' </summary>
    Public UserCtrlOperationMenu As XtraUserCtrlOperationMenu
    Dim syn_tp_operation_menu As DevExpress.XtraTab.XtraTabPage
    Public UserCtrlSalesMenu As XtraUserCtrlSalesMenu
    Dim syn_tp_sales_menu As DevExpress.XtraTab.XtraTabPage
    Public UserCtrlPurchaseMenu As XtraUserCtrlPurchaseMenu
    Dim syn_tp_purchase_menu As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Unlike the other menu fields, the report menu uses the general XtraUserctrlGC type, so
    ''' members specific to the menu types above are not available on it.
    ''' </summary>
    Public UserCtrlReportMenu As XtraUserctrlGC
    ''' <summary>
    ''' Spelled with a capital P, but Visual Basic ignores case, so TpReportMenu refers to this same
    ''' public field.
    ''' </summary>
    Public TPReportMenu As DevExpress.XtraTab.XtraTabPage
#End Region
#Region "Grids"
    ' Out of the build: repeats of the grid fields XtraFrmMain.FieldsAndProductMenuItems declares and creates.
#If False Then
    Public view As DevExpress.XtraGrid.Views.Grid.GridView
    Public gridItemReserve As DevExpress.XtraGrid.GridControl
    Public gridShelfLife As DevExpress.XtraGrid.GridControl
#End If
#End Region

End Class

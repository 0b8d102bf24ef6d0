Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmRetrieve_LayoutControlGroupSearchInfo_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555258), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_LayoutControlItem1_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555366), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_lblSearchInfo_search_item_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555470), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_lblSearchInfo_search_serialno_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555572), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_lblSearchInfo_search_stock_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555682), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_lcItemPicture_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555786), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_MultipleScanStock_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555880), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieveAddInfo_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(555982), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRptDesign_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556086), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRptDesign_LayoutControlGroup3_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556178), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_cmdAddItem_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_cmdcloseSO_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556346), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_cmdCopySO_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556422), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_cmdViewSO_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556496), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_DeductAmount1_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556570), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_DockPanel1_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556668), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_gv_delivered_qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556744), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_LayoutControlItem14_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556838), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_lycCustPO_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(556932), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_lycR15_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557006), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrder_Sales_Order_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557074), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrderSearch_gv_check_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557168), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrderSearch_gv_create_datetime_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557258), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrderSearch_gv_creator_user_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557368), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSalesOrderSearch_gv_status_desc_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557472), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_LayoutControlGroup4_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557574), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_LayoutControlItem3_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557668), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_LayoutControlItem4_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557760), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_LayoutControlItem5_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557852), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_lycgAdvSearch_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(557944), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_lycgStdSearch_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558026), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_radAdvSearch_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558108), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_radStdSearch_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558188), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchItem_txtKeyword_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558268), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchLocation_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558350), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchLocation_LayoutControlGroup3_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558452), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchLocation_LayoutControlItem4_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558554), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchLocation_lblMsg1_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchLocation_lblMsg2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558732), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSearchStock_LayoutControlItem5_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558810), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetDefaultTxnTask_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(558904), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetDefaultTxnTask_lblHeader_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559000), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetDefaultTxnTask_lblHeader2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559088), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetDefaultTxnTask_lblHeader3_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559178), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetDefaultTxnTask_Properties_NullText_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559268), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetupforFirst_cmdConnect_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559376), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetupforFirst_gbsetup_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559458), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetupforFirst_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559534), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetupforFirst_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559622), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSetupforFirst_LabelControl3_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559710), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSplashScreen_Copyright_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559798), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Clear_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559876), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Close_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(559972), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_cmdReserve_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560068), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Customization_Form_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560144), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Filter_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560266), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Grand_Total_Quantity_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560364), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_gv_available_qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560476), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_gv_GroupPanelText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560570), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_gv_reserve_qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560650), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_History_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560740), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_lyctlTotalQty_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560840), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_lygc_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(560922), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Print_List_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561002), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Reserve_Button_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561108), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_Stock_Reserve_Details_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561208), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStkReserve_XtraFrmReportSub_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561322), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_cmdPickRls_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561410), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_cmdRelease_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561490), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_gv_GroupPanelText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561570), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_gv_locked_id_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_gv_locked_no_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561744), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_gv_unlock_qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561834), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_Item_EPC_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(561926), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_LayoutControlItem37_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(562018), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_LayoutControlItem38_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(562132), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_LayoutControlItem42_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(562246), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_LayoutControlItem45_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(562360), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lycBatchNo_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(562458), resourceCulture)
            End Get
        End Property

    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col2_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col3_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col3_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col4_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col4_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col5_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col5_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col6_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col6_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col7_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col7_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col8_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col8_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_out_reserve_col9_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_out_reserve_col9_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_pick_qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_pick_qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_produce_date_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_produce_date_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_Ratio_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_Ratio_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col1_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col10_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col10_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col2_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col3_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col3_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col4_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col4_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col5_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col5_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col6_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col6_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col7_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col7_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col8_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col8_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_reserve_col9_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_reserve_col9_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_sales_order_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_sales_order_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_so_id_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_so_id_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_gv_stock_uom_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_gv_stock_uom_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_LabelControl1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_LayoutControlItem14_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_LayoutControlItem14_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_LayoutControlItem40_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_LayoutControlItem40_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPickingList_rdTxnNo_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPickingList_rdTxnNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_lblDriverAlert_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_lblDriverAlert_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_rdBarcode_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_rdBarcode_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_rdcashsales_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_rdcashsales_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_rdDO_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_rdDO_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_rdDOandInvoice_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_rdDOandInvoice_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_rdInvoice_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_rdInvoice_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmPrintOptions_rdPicking_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmPrintOptions_rdPicking_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_cmdLinkToCustomer_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_cmdLinkToCustomer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_cmdLinkToRptLocation_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_cmdLinkToRptLocation_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_cmdLinkToSupp_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_cmdLinkToSupp_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_cmdPurchasePrice_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_cmdPurchasePrice_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_cmdSellPrice_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_cmdSellPrice_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_GridViewPacking_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_GridViewPacking_GroupPanelText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_GridViewUOMMatrix_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_GridViewUOMMatrix_GroupPanelText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_GrpCtrlMain_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_GrpCtrlMain_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_Label2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_Label2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_Label3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_Label3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblEpcCode_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblEpcCode_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblitemCategory_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblitemCategory_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblitemDesc_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblitemDesc_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblItemDimension_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblItemDimension_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblItemGroup_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblItemGroup_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblItemLeadTime_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblItemLeadTime_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblItemRetrieve_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblItemRetrieve_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblitemShelflife_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblitemShelflife_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblitemSpec_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblitemSpec_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblReorderLevel_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblReorderLevel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_lblReorderQty_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_lblReorderQty_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_Modify_Item_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_Modify_Item_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_New_Item_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_New_Item_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_Reuse_Item_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_Reuse_Item_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProduct_viewonly_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProduct_viewonly_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProductPrice_GridViewitemPrice_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("String_FrmProductPrice_GridViewitemPrice_GroupPanelText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProductPrice_purchase_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProductPrice_purchase_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmProductPrice_selling_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmProductPrice_selling_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmQuestion_cmdLater_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmQuestion_cmdLater_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmQuestion_cmdUpgrade_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmQuestion_cmdUpgrade_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmQuestion_lblRemark_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmQuestion_lblRemark_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmReconnect_cmdEndApplication_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmReconnect_cmdEndApplication_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmReconnect_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmReconnect_LabelControl1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRenameLocationTab_ClsRenameLocationTab_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRenameLocationTab_ClsRenameLocationTab_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRenameLocationTab_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRenameLocationTab_LabelControl1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRenameLocationTab_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRenameLocationTab_LabelControl2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmReportSub_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmReportSub_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmResetPW_cmdApplyNewPass_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmResetPW_cmdApplyNewPass_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmResetPW_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmResetPW_LabelControl1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmResetPW_lblTitle_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmResetPW_lblTitle_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_cmdAddInfo_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRetrieve_cmdAddInfo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_cmdASearch_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRetrieve_cmdASearch_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_EmptySpaceItem6_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRetrieve_EmptySpaceItem6_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_EmptySpaceItem7_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmRetrieve_EmptySpaceItem7_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmRetrieve_GridViewStockResult_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("String_FrmRetrieve_GridViewStockResult_GroupPanelText", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

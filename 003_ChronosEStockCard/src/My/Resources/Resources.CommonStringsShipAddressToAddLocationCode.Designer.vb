Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_COM_lycShipAddress_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lycShipAddress_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_lycSONo_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lycSONo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_lycStatus_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lycStatus_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_lycTelCountryCode_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lycTelCountryCode_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_lycTo_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lycTo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_lyLotNo_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lyLotNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_lyTxnNo_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_lyTxnNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ManufacturerName_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_ManufacturerName_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ManufacturingDate_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_ManufacturingDate_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_MaxLevel_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_MaxLevel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Memo1_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Memo1_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_MinLevel_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_MinLevel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Mix_Serial_No_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Mix_Serial_No_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Multiple_Item_Code_SuperTipContents() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Multiple_Item_Code_SuperTipContents", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_NonDeliveryOrder_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_NonDeliveryOrder_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_NoofLocation_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_NoofLocation_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Operation_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Operation_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_OperationTask_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_OperationTask_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Order_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Order_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Our_DO_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Our_DO_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Our_Invoice_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Our_Invoice_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Our_PO_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Our_PO_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Pack_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Pack_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Packing_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Packing_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Payment_Term_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Payment_Term_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_PickingList_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_PickingList_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_PO_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_PO_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ProductStage_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_ProductStage_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Purchase_Item_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Purchase_Item_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Rack_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Rack_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_RdFalse_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_RdFalse_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_RdTrue_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_RdTrue_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ReferenceNo_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_ReferenceNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Remark_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Remark_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_sales_order_no_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_sales_order_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_SalesOrder_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_SalesOrder_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Search_Customer_ToolTip() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Search_Customer_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_SellingCurrency_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_SellingCurrency_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Serial_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Serial_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Show_ToolTipTitle() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Show_ToolTipTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_SpinEdit1_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_SpinEdit1_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_SpinEdit2_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_SpinEdit2_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Supplier_DO_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Supplier_DO_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Supplier_Invoice_No_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Supplier_Invoice_No_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox1_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox1_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox2_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox2_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox3_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox3_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox4_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox4_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox5_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox5_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox6_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox6_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox7_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox7_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TextBox8_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TextBox8_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_To_CustFormText() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_To_CustFormText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_to_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_to_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Txn_DateTime_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_Txn_DateTime_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_TxnUser_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_TxnUser_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_WorkOrderNo_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_WorkOrderNo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_XtraTabPageCustom_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_XtraTabPageCustom_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_XtraTabPageMain_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_XtraTabPageMain_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_XtraTabPageParticular_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_COM_XtraTabPageParticular_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_File_Download_Before() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_File_Download_Before", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_File_Password_Not_Match() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_File_Password_Not_Match", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_File_Retype_Password() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_File_Retype_Password", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl1_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl11_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl11_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl2_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl3_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl4_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl5_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl6_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl6_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAbout_LabelControl8_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAbout_LabelControl8_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddCustomInfo_GridColExample_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddCustomInfo_GridColExample_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddCustomInfo_GridColLabelName_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddCustomInfo_GridColLabelName_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddCustomInfo_GridColValue_Caption() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddCustomInfo_GridColValue_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlGroup2_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlGroup2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlGroup3_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlGroup3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem11_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlItem11_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem12_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlItem12_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem3_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlItem3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem4_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlItem4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem5_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlItem5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem6_Text() As String
            Get
                Return Global.Chronos.EStockCard.My.Resources.Resources.ResourceManager.GetString("String_FrmAddLocationCode_LayoutControlItem6_Text", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

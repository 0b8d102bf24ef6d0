Option Strict On
Option Explicit On

Namespace My.Resources

    ' String resources the code reads that the other pieces of this module do not declare.
    ' Each is in Resources.resx under its own name.
    Partial Friend Module Resources

        Friend ReadOnly Property BaseColor() As String
            Get
                Return ResourceManager.GetString("BaseColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CAP_TOOLS_DeviceManager_Context() As String
            Get
                Return ResourceManager.GetString("CAP_TOOLS_DeviceManager_Context", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Caption_Mobile_Grid_Field_Visible() As String
            Get
                Return ResourceManager.GetString("Caption_Mobile_Grid_Field_Visible", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property cmd_AddNewTaxScheme() As String
            Get
                Return ResourceManager.GetString("cmd_AddNewTaxScheme", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID10_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID10_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID10_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID10_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID11_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID11_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID11_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID11_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID12_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID12_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID12_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID12_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID13_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID13_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID13_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID13_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_AVG_PRICE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_AVG_PRICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_CATEGORY() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_CATEGORY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_CATEGORY_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_CATEGORY_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_GROUP() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_GROUP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_GROUP_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_GROUP_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_ITEM_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_ITEM_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_ITEM_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_ITEM_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_MAX_PRICE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_MAX_PRICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_MIN_PRICE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_MIN_PRICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1_UOM() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1_UOM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1C_CONVERT_RATE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1C_CONVERT_RATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1C_FORIGN_CURRENCY_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1C_FORIGN_CURRENCY_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID1C_LOCAL_CURRENCY_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID1C_LOCAL_CURRENCY_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID2_SUPPLIER_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID2_SUPPLIER_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID2_SUPPLIER_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID2_SUPPLIER_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID3_CUSTOMER_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID3_CUSTOMER_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID3_CUSTOMER_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID3_CUSTOMER_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID6_UOM_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID6_UOM_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID6_UOM_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID6_UOM_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID8_COMPANY_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID8_COMPANY_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID8_COMPANY_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID8_COMPANY_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID9_CODE() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID9_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Cmp_GRID9_NAME() As String
            Get
                Return ResourceManager.GetString("Cmp_GRID9_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_ADD() As String
            Get
                Return ResourceManager.GetString("COL_ADD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_BILLTO() As String
            Get
                Return ResourceManager.GetString("COL_BILLTO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_CODE_PRODUCT() As String
            Get
                Return ResourceManager.GetString("COL_CODE_PRODUCT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_CONTACT_BILLING_ADDR() As String
            Get
                Return ResourceManager.GetString("COL_CONTACT_BILLING_ADDR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_CTRLSHIPSAMEADDRESS() As String
            Get
                Return ResourceManager.GetString("COL_CTRLSHIPSAMEADDRESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Col_Description() As String
            Get
                Return ResourceManager.GetString("Col_Description", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_DO_NO() As String
            Get
                Return ResourceManager.GetString("COL_DO_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_ITEM_CODE() As String
            Get
                Return ResourceManager.GetString("COL_ITEM_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Col_ItemCode() As String
            Get
                Return ResourceManager.GetString("Col_ItemCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_LOCATION_CODE() As String
            Get
                Return ResourceManager.GetString("COL_LOCATION_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_PICKING_NO() As String
            Get
                Return ResourceManager.GetString("COL_PICKING_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_QUANTITY() As String
            Get
                Return ResourceManager.GetString("COL_QUANTITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Col_RequestQty() As String
            Get
                Return ResourceManager.GetString("Col_RequestQty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_REVISION_MODE() As String
            Get
                Return ResourceManager.GetString("COL_REVISION_MODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_REVNO() As String
            Get
                Return ResourceManager.GetString("COL_REVNO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_SHIPTO() As String
            Get
                Return ResourceManager.GetString("COL_SHIPTO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_SO_NO() As String
            Get
                Return ResourceManager.GetString("COL_SO_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_TXN_NO() As String
            Get
                Return ResourceManager.GetString("COL_TXN_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property COL_TXNNO() As String
            Get
                Return ResourceManager.GetString("COL_TXNNO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Col_UomCode() As String
            Get
                Return ResourceManager.GetString("Col_UomCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Flex_UnitRate() As String
            Get
                Return ResourceManager.GetString("Com_Flex_UnitRate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_GST() As String
            Get
                Return ResourceManager.GetString("Com_Item_GST", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_GSTPercent() As String
            Get
                Return ResourceManager.GetString("Com_Item_GSTPercent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ItemCode() As String
            Get
                Return ResourceManager.GetString("Com_Item_ItemCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ItemDesc() As String
            Get
                Return ResourceManager.GetString("Com_Item_ItemDesc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ItemDesc2() As String
            Get
                Return ResourceManager.GetString("Com_Item_ItemDesc2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ItemQty() As String
            Get
                Return ResourceManager.GetString("Com_Item_ItemQty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ItemUOM() As String
            Get
                Return ResourceManager.GetString("Com_Item_ItemUOM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_LocationCode() As String
            Get
                Return ResourceManager.GetString("Com_Item_LocationCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_Qty() As String
            Get
                Return ResourceManager.GetString("Com_Item_Qty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_SerialNo() As String
            Get
                Return ResourceManager.GetString("Com_Item_SerialNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ServiceCode() As String
            Get
                Return ResourceManager.GetString("Com_Item_ServiceCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_ServicesDesc() As String
            Get
                Return ResourceManager.GetString("Com_Item_ServicesDesc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_TotalPrice() As String
            Get
                Return ResourceManager.GetString("Com_Item_TotalPrice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Item_UnitRate() As String
            Get
                Return ResourceManager.GetString("Com_Item_UnitRate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Message_ItemAdded() As String
            Get
                Return ResourceManager.GetString("Com_Message_ItemAdded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Msg_QtyZeroNoSplit() As String
            Get
                Return ResourceManager.GetString("Com_Msg_QtyZeroNoSplit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Tab_RowID() As String
            Get
                Return ResourceManager.GetString("Com_Tab_RowID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_TabTable_LocationInformation() As String
            Get
                Return ResourceManager.GetString("Com_TabTable_LocationInformation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_TabTable_Services() As String
            Get
                Return ResourceManager.GetString("Com_TabTable_Services", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_TabTable_ValidateLocation() As String
            Get
                Return ResourceManager.GetString("Com_TabTable_ValidateLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_TabTableValidate() As String
            Get
                Return ResourceManager.GetString("Com_TabTableValidate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_TabTble_LocationInformation() As String
            Get
                Return ResourceManager.GetString("Com_TabTble_LocationInformation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Validate_CannotSplitStoreQty() As String
            Get
                Return ResourceManager.GetString("Com_Validate_CannotSplitStoreQty", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Com_Validate_NoExitLocation() As String
            Get
                Return ResourceManager.GetString("Com_Validate_NoExitLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CUS_Catgy_Find() As String
            Get
                Return ResourceManager.GetString("CUS_Catgy_Find", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CUS_Catgy_Title() As String
            Get
                Return ResourceManager.GetString("CUS_Catgy_Title", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CycleCount() As String
            Get
                Return ResourceManager.GetString("CycleCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Databasename_MASTER_FILE() As String
            Get
                Return ResourceManager.GetString("Databasename_MASTER_FILE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DB_TABLE_SALESINVOICE() As String
            Get
                Return ResourceManager.GetString("DB_TABLE_SALESINVOICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DB_TABLE_SALESPICKING() As String
            Get
                Return ResourceManager.GetString("DB_TABLE_SALESPICKING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Doc_Type_Good_Receive() As String
            Get
                Return ResourceManager.GetString("Doc_Type_Good_Receive", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Doc_Type_GoodsReceiving() As String
            Get
                Return ResourceManager.GetString("Doc_Type_GoodsReceiving", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem10() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem10_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem10_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem10_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem10_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem11() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem11_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem11_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem11_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem11_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem12() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem12_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem12_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem12_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem12_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem13() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem13", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem13_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem13_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem13_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem13_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem14() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem14_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem14_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem14_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem14_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem15() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem15", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem15_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem15_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem15_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem15_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem16() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem16", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem16_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem16_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem16_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem16_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem17() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem17", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem17_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem17_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem17_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem17_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem18() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem18", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem18_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem18_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem18_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem18_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem19() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem19_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem19_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem19_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem19_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem1_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem1_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem1_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem1_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem1_4() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem1_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem20() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem20", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem20_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem20_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem20_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem20_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem21() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem21", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem21_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem21_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem21_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem21_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem22() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem22", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem22_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem22_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem22_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem22_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem23() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem23", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem23_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem23_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem23_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem23_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem24() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem24", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem24_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem24_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem25() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem25", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem25_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem25_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem25_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem25_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem26() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem26", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem26_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem26_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem26_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem26_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem27() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem27", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem27_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem27_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem27_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem27_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem2_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem2_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem2_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem2_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem2_4() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem2_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem3_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem3_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem3_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem3_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem3_4() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem3_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem4_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem4_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem4_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem4_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem4_4() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem4_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem5_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem5_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem5_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem5_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem5_4() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem5_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem6_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem6_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem6_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem6_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem6_4() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem6_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem7() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem7_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem7_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem7_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem7_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem8() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem8_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem8_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem8_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem8_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem9() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem9_2() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem9_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property EmptySpaceItem9_3() As String
            Get
                Return ResourceManager.GetString("EmptySpaceItem9_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ExistingTabPage() As String
            Get
                Return ResourceManager.GetString("ExistingTabPage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_CostPerPackUnit() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_CostPerPackUnit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_ItemDesc() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_ItemDesc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_MaxStkLvl() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_MaxStkLvl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_MinStkLvl() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_MinStkLvl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_QtyMin() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_QtyMin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_QtyOnHand() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_QtyOnHand", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_QtyToPurchase() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_QtyToPurchase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_SeqNo() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_SeqNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_SumDisplayFormat() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_SumDisplayFormat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_SumDisplayNoItem() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_SumDisplayNoItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Form_Common_GrdLayout_Uom() As String
            Get
                Return ResourceManager.GetString("Form_Common_GrdLayout_Uom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrmMenuCycleCount() As String
            Get
                Return ResourceManager.GetString("FrmMenuCycleCount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrmMenuLockAllLocation() As String
            Get
                Return ResourceManager.GetString("FrmMenuLockAllLocation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrmMenuStockTransferOrder() As String
            Get
                Return ResourceManager.GetString("FrmMenuStockTransferOrder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LabelControl3_2() As String
            Get
                Return ResourceManager.GetString("LabelControl3_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControl1() As String
            Get
                Return ResourceManager.GetString("LayoutControl1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControl1_2() As String
            Get
                Return ResourceManager.GetString("LayoutControl1_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlGroup1_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlGroup1_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlGroup1_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlGroup1_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlGroup1_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlGroup1_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem10_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem10_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem10_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem10_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem10_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem10_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem11_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem11_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem11_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem11_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem11_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem11_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem12_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem12_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem12_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem12_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem12_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem12_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem13_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem13_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem13_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem13_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem13_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem13_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem14_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem14_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem14_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem14_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem14_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem14_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem15_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem15_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem15_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem15_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem15_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem15_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem16() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem16", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem16_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem16_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem16_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem16_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem1_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem1_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem1_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem1_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem1_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem1_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem2_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem2_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem2_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem2_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem2_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem2_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem3_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem3_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem3_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem3_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem3_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem3_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem4_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem4_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem4_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem4_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem4_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem4_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem5_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem5_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem5_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem5_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem5_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem5_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem6_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem6_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem6_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem6_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem6_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem6_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem7_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem7_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem7_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem7_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem7_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem7_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem8_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem8_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem8_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem8_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem8_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem8_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem9_2() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem9_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem9_3() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem9_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LayoutControlItem9_4() As String
            Get
                Return ResourceManager.GetString("LayoutControlItem9_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LEFT_TABLE_COL_RevisionNo() As String
            Get
                Return ResourceManager.GetString("LEFT_TABLE_COL_RevisionNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LEFT_TABLE_COL_RevTxnNo() As String
            Get
                Return ResourceManager.GetString("LEFT_TABLE_COL_RevTxnNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LEFT_TABLE_COL_TxnDt() As String
            Get
                Return ResourceManager.GetString("LEFT_TABLE_COL_TxnDt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LEFT_TABLE_COL_TxnNo() As String
            Get
                Return ResourceManager.GetString("LEFT_TABLE_COL_TxnNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocationNameNotFound() As String
            Get
                Return ResourceManager.GetString("LocationNameNotFound", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Lock() As String
            Get
                Return ResourceManager.GetString("Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnconfirmedCycleCount_2() As String
            Get
                Return ResourceManager.GetString("lycUnconfirmedCycleCount_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnconfirmedCycleCount_3() As String
            Get
                Return ResourceManager.GetString("lycUnconfirmedCycleCount_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnconfirmedCycleCount_4() As String
            Get
                Return ResourceManager.GetString("lycUnconfirmedCycleCount_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnconfirmedStockTransfer_2() As String
            Get
                Return ResourceManager.GetString("lycUnconfirmedStockTransfer_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnconfirmedStockTransfer_3() As String
            Get
                Return ResourceManager.GetString("lycUnconfirmedStockTransfer_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnconfirmedStockTransfer_4() As String
            Get
                Return ResourceManager.GetString("lycUnconfirmedStockTransfer_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnunlocked_2() As String
            Get
                Return ResourceManager.GetString("lycUnunlocked_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnunlocked_3() As String
            Get
                Return ResourceManager.GetString("lycUnunlocked_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lycUnunlocked_4() As String
            Get
                Return ResourceManager.GetString("lycUnunlocked_4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MicrosoftSansSerif() As String
            Get
                Return ResourceManager.GetString("MicrosoftSansSerif", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_261_DateToNotFilled() As String
            Get
                Return ResourceManager.GetString("Msg_261_DateToNotFilled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_262_DateFromNotFilled() As String
            Get
                Return ResourceManager.GetString("Msg_262_DateFromNotFilled", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_70_dateTO_less_dataFrom() As String
            Get
                Return ResourceManager.GetString("Msg_70_dateTO_less_dataFrom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_activationWithIA_MigratePrompt() As String
            Get
                Return ResourceManager.GetString("Msg_activationWithIA_MigratePrompt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_activationWithIA_MigratePromptNo() As String
            Get
                Return ResourceManager.GetString("Msg_activationWithIA_MigratePromptNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADD_NEW_ENTRY() As String
            Get
                Return ResourceManager.GetString("Msg_ADD_NEW_ENTRY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_EMPTY() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_EMPTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_LOCATION_SERIALNO_LIMIT_EMPTY() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_LOCATION_SERIALNO_LIMIT_EMPTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_And() As String
            Get
                Return ResourceManager.GetString("Msg_And", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Block_() As String
            Get
                Return ResourceManager.GetString("Msg_Block_", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_BY() As String
            Get
                Return ResourceManager.GetString("Msg_COM_BY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXCEED_LIMIT4() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXCEED_LIMIT4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_FIND_NO_DATA() As String
            Get
                Return ResourceManager.GetString("Msg_COM_FIND_NO_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ITEM() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ITEM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_Label_OPERATION_TASK() As String
            Get
                Return ResourceManager.GetString("Msg_COM_Label_OPERATION_TASK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_MIN() As String
            Get
                Return ResourceManager.GetString("Msg_COM_MIN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_MUST_GREATER_AMT_PREVIOUS() As String
            Get
                Return ResourceManager.GetString("Msg_COM_MUST_GREATER_AMT_PREVIOUS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_NO_PRINT_SETTING() As String
            Get
                Return ResourceManager.GetString("Msg_COM_NO_PRINT_SETTING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_Operator_Exclaim() As String
            Get
                Return ResourceManager.GetString("Msg_COM_Operator_Exclaim", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PRINT_FAILED() As String
            Get
                Return ResourceManager.GetString("Msg_COM_PRINT_FAILED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PRODUCT_EDITION() As String
            Get
                Return ResourceManager.GetString("Msg_COM_PRODUCT_EDITION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PRODUCT_NAME() As String
            Get
                Return ResourceManager.GetString("Msg_COM_PRODUCT_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PRODUCT_VERSION() As String
            Get
                Return ResourceManager.GetString("Msg_COM_PRODUCT_VERSION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PRODUCT_VERSION_DOT() As String
            Get
                Return ResourceManager.GetString("Msg_COM_PRODUCT_VERSION_DOT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PrvNotAllowAdd() As String
            Get
                Return ResourceManager.GetString("Msg_COM_PrvNotAllowAdd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_SC_REMAIN() As String
            Get
                Return ResourceManager.GetString("Msg_COM_SC_REMAIN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_SO_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_COM_SO_VOID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_VOID_CONFIRM() As String
            Get
                Return ResourceManager.GetString("Msg_COM_VOID_CONFIRM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_VOID_CONFORMATION() As String
            Get
                Return ResourceManager.GetString("Msg_COM_VOID_CONFORMATION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_VOIDREQ() As String
            Get
                Return ResourceManager.GetString("Msg_COM_VOIDREQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_CURRENCY_CODE_NOT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_COMPANY_CURRENCY_CODE_NOT_ACTIVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_CURRENCY_CODE_NOT_UPDATED() As String
            Get
                Return ResourceManager.GetString("Msg_COMPANY_CURRENCY_CODE_NOT_UPDATED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Confirm_Proceed_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_Confirm_Proceed_VOID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Convert_To_Purchase_Invoice() As String
            Get
                Return ResourceManager.GetString("Msg_Convert_To_Purchase_Invoice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Currency_Defined_Alert1() As String
            Get
                Return ResourceManager.GetString("Msg_Currency_Defined_Alert1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Currency_Defined_Alert2() As String
            Get
                Return ResourceManager.GetString("Msg_Currency_Defined_Alert2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Currency_Defined_Alert3() As String
            Get
                Return ResourceManager.GetString("Msg_Currency_Defined_Alert3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_currency_to_currency() As String
            Get
                Return ResourceManager.GetString("Msg_currency_to_currency", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CUSTOMER_CURRENCY_WANING() As String
            Get
                Return ResourceManager.GetString("Msg_CUSTOMER_CURRENCY_WANING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_LOCK_QTY_CAN_NOT_BE_NEGATIVE() As String
            Get
                Return ResourceManager.GetString("Msg_CYCLE_COUNT_LOCK_QTY_CAN_NOT_BE_NEGATIVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_LOCK_RESET_TO_ZERO() As String
            Get
                Return ResourceManager.GetString("Msg_CYCLE_COUNT_LOCK_RESET_TO_ZERO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DELETE_ITEM_FIXED_LOC_FAIL() As String
            Get
                Return ResourceManager.GetString("Msg_DELETE_ITEM_FIXED_LOC_FAIL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DELIVERY_ORDER_NOT_ALLOW_PO_GRN() As String
            Get
                Return ResourceManager.GetString("Msg_DELIVERY_ORDER_NOT_ALLOW_PO_GRN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DelProfile() As String
            Get
                Return ResourceManager.GetString("Msg_DelProfile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DowngradeClient() As String
            Get
                Return ResourceManager.GetString("Msg_DowngradeClient", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Edit_No_Right1() As String
            Get
                Return ResourceManager.GetString("Msg_Edit_No_Right1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_ENTER_AT_LEAST_ONE_VALID_INVENTORY_ITEM() As String
            Get
                Return ResourceManager.GetString("msg_ENTER_AT_LEAST_ONE_VALID_INVENTORY_ITEM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_ENTER_ITEM_DESC_VALUE_EMPTY() As String
            Get
                Return ResourceManager.GetString("msg_ENTER_ITEM_DESC_VALUE_EMPTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_LOCATION() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_LOCATION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_SELECT_ITEMCODE() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_SELECT_ITEMCODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_SUPPLIER() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_SUPPLIER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_ENTER_UNITMEASURE_DATA() As String
            Get
                Return ResourceManager.GetString("msg_ENTER_UNITMEASURE_DATA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_UOM() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_UOM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Error_DeleteFile() As String
            Get
                Return ResourceManager.GetString("Msg_Error_DeleteFile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_exchange_rate_must_be_defined_for() As String
            Get
                Return ResourceManager.GetString("Msg_exchange_rate_must_be_defined_for", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_UOM_PRICE_TBL() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_UOM_PRICE_TBL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_GreatherThanOut() As String
            Get
                Return ResourceManager.GetString("Msg_GreatherThanOut", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_HAPPY_COLOR_EFFECT() As String
            Get
                Return ResourceManager.GetString("Msg_HAPPY_COLOR_EFFECT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ImportExcelWithInvalidItemCode() As String
            Get
                Return ResourceManager.GetString("Msg_ImportExcelWithInvalidItemCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ImportINV_Succ() As String
            Get
                Return ResourceManager.GetString("Msg_ImportINV_Succ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Install_Sample_File_Exist() As String
            Get
                Return ResourceManager.GetString("Msg_Install_Sample_File_Exist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LeastOneRequired() As String
            Get
                Return ResourceManager.GetString("Msg_LeastOneRequired", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_ALL_RIGHT() As String
            Get
                Return ResourceManager.GetString("Msg_LOGIN_ALL_RIGHT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_NO_ACCESS() As String
            Get
                Return ResourceManager.GetString("Msg_LOGIN_NO_ACCESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_SUBSCRITION() As String
            Get
                Return ResourceManager.GetString("Msg_LOGIN_SUBSCRITION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TXN_BUSINESS_RECEIVEABLE() As String
            Get
                Return ResourceManager.GetString("TXN_BUSINESS_RECEIVEABLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_WELLCOME() As String
            Get
                Return ResourceManager.GetString("Msg_MAIN_WELLCOME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Merge_SeperateSeq() As String
            Get
                Return ResourceManager.GetString("Msg_Merge_SeperateSeq", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_No_Amount_Can_Be_Refund() As String
            Get
                Return ResourceManager.GetString("Msg_No_Amount_Can_Be_Refund", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_NO_PREVIGLES() As String
            Get
                Return ResourceManager.GetString("msg_NO_PREVIGLES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_NO_REPORT_FORMAT_FOUND() As String
            Get
                Return ResourceManager.GetString("Msg_NO_REPORT_FORMAT_FOUND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_None() As String
            Get
                Return ResourceManager.GetString("Msg_None", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_NoRightAccess() As String
            Get
                Return ResourceManager.GetString("Msg_NoRightAccess", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PO_DELETE_LINE_ITEMS() As String
            Get
                Return ResourceManager.GetString("Msg_PO_DELETE_LINE_ITEMS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_POI_INV_BACKDAYS() As String
            Get
                Return ResourceManager.GetString("Msg_POI_INV_BACKDAYS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_POI_INV_MANDATORY_BK_DAYS() As String
            Get
                Return ResourceManager.GetString("Msg_POI_INV_MANDATORY_BK_DAYS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PROCEED_AS_AUTO() As String
            Get
                Return ResourceManager.GetString("Msg_PROCEED_AS_AUTO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_QtyZeroNoSplit() As String
            Get
                Return ResourceManager.GetString("Msg_QtyZeroNoSplit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_QuestionPartialIn() As String
            Get
                Return ResourceManager.GetString("Msg_QuestionPartialIn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_QUPCOMPLETE() As String
            Get
                Return ResourceManager.GetString("Msg_QUPCOMPLETE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ReadExcel_ERR() As String
            Get
                Return ResourceManager.GetString("Msg_ReadExcel_ERR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_REPORT_SETTING_ISSUE() As String
            Get
                Return ResourceManager.GetString("Msg_REPORT_SETTING_ISSUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ReportTitle_InvalidItemInfoOnPurchaseOrderImportedFromExcel() As String
            Get
                Return ResourceManager.GetString("Msg_ReportTitle_InvalidItemInfoOnPurchaseOrderImportedFromExcel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Restart() As String
            Get
                Return ResourceManager.GetString("Msg_Restart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_RETURN_AMOUNT_MORE_THAN_CURRENT_PAY_VALUE() As String
            Get
                Return ResourceManager.GetString("msg_RETURN_AMOUNT_MORE_THAN_CURRENT_PAY_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SalesOrderConvertToOtherWithData() As String
            Get
                Return ResourceManager.GetString("Msg_SalesOrderConvertToOtherWithData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SalesReturnTitle() As String
            Get
                Return ResourceManager.GetString("Msg_SalesReturnTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SalesTxnndThereafterClosed() As String
            Get
                Return ResourceManager.GetString("Msg_SalesTxnndThereafterClosed", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SAME_PO_NO_EXIST_CONTINUE_INSERT() As String
            Get
                Return ResourceManager.GetString("Msg_SAME_PO_NO_EXIST_CONTINUE_INSERT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Sample_Data_Info() As String
            Get
                Return ResourceManager.GetString("Msg_Sample_Data_Info", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Sample_Data_NotSelect_File() As String
            Get
                Return ResourceManager.GetString("Msg_Sample_Data_NotSelect_File", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Sample_Data_Select_Only_By_One_Reload() As String
            Get
                Return ResourceManager.GetString("Msg_Sample_Data_Select_Only_By_One_Reload", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SELECTED_CUSTOMER() As String
            Get
                Return ResourceManager.GetString("Msg_SELECTED_CUSTOMER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SeperateSeq() As String
            Get
                Return ResourceManager.GetString("Msg_SeperateSeq", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SerialLimit_Need_Check() As String
            Get
                Return ResourceManager.GetString("Msg_SerialLimit_Need_Check", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_IF_CHANGE_COLLATE() As String
            Get
                Return ResourceManager.GetString("Msg_SET_IF_CHANGE_COLLATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_LOC_IN_USE_LIST_P1() As String
            Get
                Return ResourceManager.GetString("Msg_SET_LOC_LOC_IN_USE_LIST_P1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_LOC_IN_USE_LIST_P2() As String
            Get
                Return ResourceManager.GetString("Msg_SET_LOC_LOC_IN_USE_LIST_P2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_LOC_IN_USE_LIST_P21() As String
            Get
                Return ResourceManager.GetString("Msg_SET_LOC_LOC_IN_USE_LIST_P21", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_LOC_IN_USE_LIST_P22() As String
            Get
                Return ResourceManager.GetString("Msg_SET_LOC_LOC_IN_USE_LIST_P22", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_CANNOT_REDUCE_CAPACITY() As String
            Get
                Return ResourceManager.GetString("Msg_SET_LOCATION_PROP_CANNOT_REDUCE_CAPACITY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SUPPLIER_CURRENCY_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString("Msg_SET_SUPPLIER_CURRENCY_CANNOT_EMPTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SheetDoesNotExist() As String
            Get
                Return ResourceManager.GetString("Msg_SheetDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SI_ALLOCATED_ALL_INVOICE() As String
            Get
                Return ResourceManager.GetString("Msg_SI_ALLOCATED_ALL_INVOICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SI_INVOICE_FULLY_DELIVER() As String
            Get
                Return ResourceManager.GetString("Msg_SI_INVOICE_FULLY_DELIVER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SI_NOT_OPEN() As String
            Get
                Return ResourceManager.GetString("Msg_SI_NOT_OPEN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ALREADY_EXPIRED_UNABLE_TO_CONVERT_INTO_SO() As String
            Get
                Return ResourceManager.GetString("Msg_SO_ALREADY_EXPIRED_UNABLE_TO_CONVERT_INTO_SO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ENTER_CUSTOMER_NAME() As String
            Get
                Return ResourceManager.GetString("Msg_SO_ENTER_CUSTOMER_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ENTER_ITEM() As String
            Get
                Return ResourceManager.GetString("Msg_SO_ENTER_ITEM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ENTER_QTY() As String
            Get
                Return ResourceManager.GetString("Msg_SO_ENTER_QTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_PRICE_IS_ZERO() As String
            Get
                Return ResourceManager.GetString("Msg_SO_PRICE_IS_ZERO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_SUMMARIZE_LINE_ITEMS() As String
            Get
                Return ResourceManager.GetString("Msg_SO_SUMMARIZE_LINE_ITEMS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SrMomeLogChange() As String
            Get
                Return ResourceManager.GetString("Msg_SrMomeLogChange", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_STRUPDATING() As String
            Get
                Return ResourceManager.GetString("Msg_STRUPDATING", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Sup_Required() As String
            Get
                Return ResourceManager.GetString("Msg_Sup_Required", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_SuppDODate_Required() As String
            Get
                Return ResourceManager.GetString("msg_SuppDODate_Required", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_Tax() As String
            Get
                Return ResourceManager.GetString("msg_Tax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_TOOLS_DeviceManager_NoDevice() As String
            Get
                Return ResourceManager.GetString("MSG_TOOLS_DeviceManager_NoDevice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TXN_NO_LONGER_AVAILABLE() As String
            Get
                Return ResourceManager.GetString("Msg_TXN_NO_LONGER_AVAILABLE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_VOID_QUES() As String
            Get
                Return ResourceManager.GetString("Msg_VOID_QUES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_where_rtxn_no() As String
            Get
                Return ResourceManager.GetString("Msg_where_rtxn_no", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_XlsFileDoesNotExist() As String
            Get
                Return ResourceManager.GetString("Msg_XlsFileDoesNotExist", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_XlsFileTypeIsRequired() As String
            Get
                Return ResourceManager.GetString("Msg_XlsFileTypeIsRequired", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_XML_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString("Msg_XML_NOT_FOUND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MsgInvalidItemCode() As String
            Get
                Return ResourceManager.GetString("MsgInvalidItemCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MsSQLFont() As String
            Get
                Return ResourceManager.GetString("MsSQLFont", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Name() As String
            Get
                Return ResourceManager.GetString("Name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name19() As String
            Get
                Return ResourceManager.GetString("name19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Name20() As String
            Get
                Return ResourceManager.GetString("Name20", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Name27() As String
            Get
                Return ResourceManager.GetString("Name27", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Name28() As String
            Get
                Return ResourceManager.GetString("Name28", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Name29() As String
            Get
                Return ResourceManager.GetString("Name29", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name30() As String
            Get
                Return ResourceManager.GetString("name30", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name31() As String
            Get
                Return ResourceManager.GetString("name31", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name32() As String
            Get
                Return ResourceManager.GetString("name32", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name33() As String
            Get
                Return ResourceManager.GetString("name33", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name34() As String
            Get
                Return ResourceManager.GetString("name34", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name35() As String
            Get
                Return ResourceManager.GetString("name35", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name36() As String
            Get
                Return ResourceManager.GetString("name36", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name37() As String
            Get
                Return ResourceManager.GetString("name37", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name38() As String
            Get
                Return ResourceManager.GetString("name38", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name39() As String
            Get
                Return ResourceManager.GetString("name39", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name40() As String
            Get
                Return ResourceManager.GetString("name40", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name41() As String
            Get
                Return ResourceManager.GetString("name41", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property name42() As String
            Get
                Return ResourceManager.GetString("name42", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Name_2() As String
            Get
                Return ResourceManager.GetString("Name_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property NewTabPage() As String
            Get
                Return ResourceManager.GetString("NewTabPage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Operation() As String
            Get
                Return ResourceManager.GetString("Operation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PageInfoFormatString() As String
            Get
                Return ResourceManager.GetString("PageInfoFormatString", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PanelControl1() As String
            Get
                Return ResourceManager.GetString("PanelControl1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PickingAlreadyInvoice() As String
            Get
                Return ResourceManager.GetString("PickingAlreadyInvoice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_GRID_COL_CHECK() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_GRID_COL_CHECK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_REV_TXN_NO() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_REV_TXN_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_REV_TXN_NO_CAPTION() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_REV_TXN_NO_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_REVISION_NO() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_REVISION_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_REVISION_NO_CAPTION() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_REVISION_NO_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_TXN_DATE() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_TXN_DATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_TXN_DATE_CAPTION() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_TXN_DATE_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_TXN_NO() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_TXN_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_COL_TXN_NO_CAPTION() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_COL_TXN_NO_CAPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property PURCHASE_PAY_LEFT_TABLE_NAME() As String
            Get
                Return ResourceManager.GetString("PURCHASE_PAY_LEFT_TABLE_NAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Report_TbName_ColNames() As String
            Get
                Return ResourceManager.GetString("Report_TbName_ColNames", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Report_TbName_Imagetypes() As String
            Get
                Return ResourceManager.GetString("Report_TbName_Imagetypes", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Report_TbName_ItemDesc() As String
            Get
                Return ResourceManager.GetString("Report_TbName_ItemDesc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Report_TbName_ReportDesc() As String
            Get
                Return ResourceManager.GetString("Report_TbName_ReportDesc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol() As String
            Get
                Return ResourceManager.GetString("res_barcontrol", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__BackstageViewPrint() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__BackstageViewPrint", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__BarSelectorCaption() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__BarSelectorCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__BarSelectorShowCategories() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__BarSelectorShowCategories", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__BarSelectorShowOptions() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__BarSelectorShowOptions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__BarSelectorShowPlaces() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__BarSelectorShowPlaces", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__BarSelectorShowRecent() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__BarSelectorShowRecent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormClose() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormClose", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormColor() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormCommands() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormCommands", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormInstructions() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormInstructions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormItemCaption() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormItemCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormRenameItemCaption() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormRenameItemCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormToolBars() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormToolBars", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__CustomizationFormVisible() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__CustomizationFormVisible", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__FormCancel() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__FormCancel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__FormOK() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__FormOK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__NewToolBarsCaption() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__NewToolBarsCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol__RibbonQATButtonAdd() As String
            Get
                Return ResourceManager.GetString("res_barcontrol__RibbonQATButtonAdd", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarAccessibleNameBottom() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarAccessibleNameBottom", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarAccessibleNameFloating() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarAccessibleNameFloating", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarAccessibleNameLeft() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarAccessibleNameLeft", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarAccessibleNameRight() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarAccessibleNameRight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarAccessibleNameTop() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarAccessibleNameTop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarDoubleClickDragDrop() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarDoubleClickDragDrop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarEditItemAccessibleNameReset() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarEditItemAccessibleNameReset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarEditItemNotReset() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarEditItemNotReset", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarNameItemNamePrefix() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarNameItemNamePrefix", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarNotSelected() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarNotSelected", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarScreenTipCancelActionCaption() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarScreenTipCancelActionCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarScreenTipPinToRecentFiles() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarScreenTipPinToRecentFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_BarScreenTipUnPinFromRecentFiles() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_BarScreenTipUnPinFromRecentFiles", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_ConvertTo() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_ConvertTo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_CustMenuBarNewName() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_CustMenuBarNewName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_CustomizationFormDefault() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_CustomizationFormDefault", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_CustomizationFormDescription() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_CustomizationFormDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_CustomizationFormName() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_CustomizationFormName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_CustomizationFormNewName() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_CustomizationFormNewName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_CustomizationFormResetContent() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_CustomizationFormResetContent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_barcontrol_GalleryDropDownHeaderCaption() As String
            Get
                Return ResourceManager.GetString("res_barcontrol_GalleryDropDownHeaderCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_File_is_locked_error_text() As String
            Get
                Return ResourceManager.GetString("Res_File_is_locked_error_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_auto_filter_row_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_auto_filter_row_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_card_view_group_row_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_card_view_group_row_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_card_view_new_card_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_card_view_new_card_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_card_view_quick_customization_button() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_card_view_quick_customization_button", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_card_view_quick_customization_button_expanded() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_card_view_quick_customization_button_expanded", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_customization_form_description() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_customization_form_description", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_customization_form_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_customization_form_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_editform_cancel_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_editform_cancel_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_editform_customization_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_editform_customization_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_editform_ok_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_editform_ok_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_file_is_not_found_error_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_file_is_not_found_error_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_file_is_too_large_error_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_file_is_too_large_error_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_any() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_any", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_begins_with() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_begins_with", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_between() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_between", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_blank() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_blank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_does_not_equal() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_does_not_equal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_does_not_like() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_does_not_like", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_ends_with() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_ends_with", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_equals() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_equals", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_like() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_like", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_non_blank() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_non_blank", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_none() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_none", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_not_between() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_not_between", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_filter_condition_not_contains() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_filter_condition_not_contains", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_clear_all_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_clear_all_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_clear_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_clear_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_clear_find_filter_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_clear_find_filter_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_find_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_find_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_find_filter_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_find_filter_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_find_mode_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_find_mode_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_find_next_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_find_next_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_find_null_prompt() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_find_null_prompt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_find_previous_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_find_previous_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_highlight_all_option_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_highlight_all_option_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_findcontrol_match_case_option_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_findcontrol_match_case_option_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_grid_group_panel_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_grid_group_panel_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_best_fit_all_columns_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_best_fit_all_columns_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_best_fit_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_best_fit_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_clear_filter_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_clear_filter_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_column_customization_form_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_column_customization_form_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_column_customization_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_column_customization_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_filter_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_filter_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_find_filter_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_find_filter_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_group_box_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_group_box_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_menucolumn_Less() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_menucolumn_Less", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_menucolumn_More() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_menucolumn_More", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_remove_column_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_remove_column_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_select_column_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_select_column_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_sort_ascending_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_sort_ascending_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menucolumn_sort_descending_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menucolumn_sort_descending_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_average_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_average_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_average_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_average_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_count_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_count_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_count_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_count_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_max_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_max_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_max_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_max_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_min_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_min_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_min_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_min_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_none_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_none_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_sum_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_sum_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menufooter_sum_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menufooter_sum_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_menugroup_panel_column_box_text_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_menugroup_panel_column_box_text_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_popup_filter_all_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_popup_filter_all_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_popup_filter_blanks_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_popup_filter_blanks_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_popup_filter_custom_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_popup_filter_custom_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_popup_filter_non_blanks_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_popup_filter_non_blanks_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_apply_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_apply_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_available_fields_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_available_fields_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_bottom_value_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_bottom_value_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_cancel_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_cancel_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_column_fields_box_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_column_fields_box_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_column_header_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_column_header_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_description() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_description", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_ETS_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_ETS_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_export_frame_export_to_html() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_export_frame_export_to_html", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_export_frame_export_to_mht() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_export_frame_export_to_mht", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_export_frame_export_to_pdf() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_export_frame_export_to_pdf", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_export_frame_export_to_rtf() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_export_frame_export_to_rtf", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_export_frame_export_to_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_export_frame_export_to_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_field_chooser_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_field_chooser_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_content_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_content_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_page_total_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_page_total_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_report_total_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_report_total_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_type_text_current_page() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_type_text_current_page", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_type_text_current_page_report_total() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_type_text_current_page_report_total", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_type_text_group_current_report() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_type_text_group_current_report", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_footer_type_text_group_report_total() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_footer_type_text_group_report_total", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_frame_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_frame_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_frame_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_frame_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_group_bottom_footer_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_group_bottom_footer_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_group_fields_box_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_group_fields_box_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_group_footer_top_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_group_footer_top_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_group_level_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_group_level_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_group_no_group() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_group_no_group", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_group_top_value_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_group_top_value_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_left_value_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_left_value_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_ok_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_ok_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_open_report() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_open_report", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_options_button_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_options_button_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_options_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_options_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_bins_page_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_bins_page_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_copies_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_copies_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_copies_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_copies_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_duplex() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_duplex", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_left_margin_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_left_margin_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_organization_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_organization_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_orientation_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_orientation_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_other_page_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_other_page_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_page_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_page_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_page_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_page_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_paper_source_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_paper_source_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_preview_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_preview_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_printer_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_printer_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_right_margin_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_right_margin_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_size_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_size_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_paper_type_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_paper_type_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_preview_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_preview_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_preview_page_indicator_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_preview_page_indicator_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_preview_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_preview_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_print_style_footer_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_print_style_footer_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_report_header_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_report_header_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_report_title() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_report_title", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_right_value_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_right_value_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_row_fields_box_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_row_fields_box_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_row_header_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_row_header_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_save_report() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_save_report", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_print_designer_top_value_caption() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_print_designer_top_value_caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerHeaderText() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerHeaderText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintingSystemUnknownException() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintingSystemUnknownException", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintStyleAdjustShrink() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintStyleAdjustShrink", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintStyleAdjustXShrink() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintStyleAdjustXShrink", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintStyleAdjustY() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintStyleAdjustY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintStyleAdjustYShrink() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintStyleAdjustYShrink", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintStyleHorizontalScale() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintStyleHorizontalScale", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Res_gridcontrol_PrintDesignerPrintStyleVerticalScale() As String
            Get
                Return ResourceManager.GetString("Res_gridcontrol_PrintDesignerPrintStyleVerticalScale", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_ribbon_item_page_setup_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_ribbon_item_page_setup_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_ribbon_item_print_preview_and_print_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_ribbon_item_print_preview_and_print_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_ribbon_item_print_preview_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_ribbon_item_print_preview_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_ribbon_item_print_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_ribbon_item_print_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_ribbon_items_group_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_ribbon_items_group_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property res_gridcontrol_view_group_panel_text() As String
            Get
                Return ResourceManager.GetString("res_gridcontrol_view_group_panel_text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RES_REV_TXT_NEW_ITEM() As String
            Get
                Return ResourceManager.GetString("RES_REV_TXT_NEW_ITEM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RESOURCE_ATTACHMENT_AttachImage() As String
            Get
                Return ResourceManager.GetString("RESOURCE_ATTACHMENT_AttachImage", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RESOURCE_ATTACHMENT_AttachTxnID() As String
            Get
                Return ResourceManager.GetString("RESOURCE_ATTACHMENT_AttachTxnID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RESOURCE_IS_NEW_ROW() As String
            Get
                Return ResourceManager.GetString("RESOURCE_IS_NEW_ROW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RESOURCE_PURCHASE_TXN_DetailTxnDt() As String
            Get
                Return ResourceManager.GetString("RESOURCE_PURCHASE_TXN_DetailTxnDt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL1() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL2() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL3A() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL3A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL3B() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL3B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL3C() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL3C", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL3D() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL3D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL3E() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL3E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertInventory_SQL3G() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertInventory_SQL3G", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL1() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL2() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3A() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3B() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3C() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3C", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3D() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3E() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3F() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3F", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3G() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3G", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertItemReserve_SQL3H() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertItemReserve_SQL3H", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL1() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL2() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3A() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3B() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3C() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3C", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3D() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3E() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3F() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3F", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3G() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3G", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3H() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3H", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Rpt_AlertShelfLife_SQL3I() As String
            Get
                Return ResourceManager.GetString("Rpt_AlertShelfLife_SQL3I", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnbal_carry_forward() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnbal_carry_forward", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnbank_name() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnbank_name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnbill_to() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnbill_to", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncheque_no() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncheque_no", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncompany_id() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncompany_id", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncontact() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncontact", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncreator_user() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncreator_user", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncurrency() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncurrency", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncust_code() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncust_code", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columncust_name() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columncust_name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columndue_amount() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columndue_amount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnfax() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnfax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columninvoice_date() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columninvoice_date", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnless_credit() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnless_credit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnmodified_datetime() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnmodified_datetime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnmodified_user() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnmodified_user", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnmultiple_cust() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnmultiple_cust", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnmultiple_sono() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnmultiple_sono", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnnet_amount() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnnet_amount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnpay_type() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnpay_type", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreceipt_no() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreceipt_no", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreceipt_no_Caption() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreceipt_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreceive_amount() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreceive_amount", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnremark() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnremark", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col1() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col10() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col11() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col12() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col12", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col13() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col13", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col14() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col15() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col15", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col2() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col3() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col4() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col5() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col6() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col7() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col8() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnreserve_col9() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnreserve_col9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnrev_txn_no() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnrev_txn_no", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnrevision_no() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnrevision_no", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnstatus() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnstatus", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columnstatus_Caption() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columnstatus_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columntel() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columntel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property sales_received_master_columntxn_datetime() As String
            Get
                Return ResourceManager.GetString("sales_received_master_columntxn_datetime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_AUTOSAVE() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_AUTOSAVE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_CONFIRM() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_CONFIRM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_CONFIRMTOINVOICE() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_CONFIRMTOINVOICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_INVOICE() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_INVOICE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_PRINT() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_PRINT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_SAVED() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_SAVED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SALES_STATUS_VOID() As String
            Get
                Return ResourceManager.GetString("SALES_STATUS_VOID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Spc_AND() As String
            Get
                Return ResourceManager.GetString("Spc_AND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Spc_Order_By() As String
            Get
                Return ResourceManager.GetString("Spc_Order_By", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Sql_TopSelect() As String
            Get
                Return ResourceManager.GetString("Sql_TopSelect", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLStatementCountLock() As String
            Get
                Return ResourceManager.GetString("SQLStatementCountLock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLStatementCountUnconfirmedCycleCounItem() As String
            Get
                Return ResourceManager.GetString("SQLStatementCountUnconfirmedCycleCounItem", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SQLStatementCountUnconfirmedStockTransfer() As String
            Get
                Return ResourceManager.GetString("SQLStatementCountUnconfirmedStockTransfer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StockTransfer() As String
            Get
                Return ResourceManager.GetString("StockTransfer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Str_Purchase_menuItem_bill() As String
            Get
                Return ResourceManager.GetString("Str_Purchase_menuItem_bill", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Str_Purchase_menuItem_payment() As String
            Get
                Return ResourceManager.GetString("Str_Purchase_menuItem_payment", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Str_Purchase_MenuItem_Puchase_Order() As String
            Get
                Return ResourceManager.GetString("Str_Purchase_MenuItem_Puchase_Order", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Str_Purchase_menuItem_receiving() As String
            Get
                Return ResourceManager.GetString("Str_Purchase_menuItem_receiving", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Str_Purchase_menuItem_return() As String
            Get
                Return ResourceManager.GetString("Str_Purchase_menuItem_return", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strfrmLabelDesigner1() As String
            Get
                Return ResourceManager.GetString("strfrmLabelDesigner1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strfrmLabelDesigner2() As String
            Get
                Return ResourceManager.GetString("strfrmLabelDesigner2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbDateFilter_AllDates_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cbDateFilter_AllDates_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_CustomRange_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cbRange_CustomRange_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_thistoday_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_cbRange_thistoday_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_txtKeyword_ButtonCaption() As String
            Get
                Return ResourceManager.GetString("String_COM_txtKeyword_ButtonCaption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_DBCoyProfileList_TBL() As String
            Get
                Return ResourceManager.GetString("String_DBCoyProfileList_TBL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_DBMovement_TBL() As String
            Get
                Return ResourceManager.GetString("String_DBMovement_TBL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvOperation_ndStockTransfer_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvOperation_ndStockTransfer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd13_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvRC_ndItem_nd13_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd15_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvRC_ndItem_nd15_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd17_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvRC_ndItem_nd17_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd21_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvRC_ndItem_nd21_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomerDtl_Nd068_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_ndCustomerDtl_Nd068_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdPromo_nd107_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdPromo_nd107_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdPromoDtl_nd109_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdPromoDtl_nd109_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdPromoSum_nd108_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdPromoSum_nd108_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplierDtl_Nd074_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplierDtl_Nd074_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplierDtl_Nd075_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdSupplierDtl_Nd075_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdYear_nd106_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_NdYear_nd106_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node0_1_nd24_List_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node0_1_nd24_List_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node1_nd4_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node1_nd4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd27_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd27_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd28_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd28_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd30_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd30_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd31_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd31_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd32_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd32_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd35_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd35_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_nd36_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_nd36_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node4_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node5_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node6_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node6_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node7_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node7_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_Node2_Node8_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_tvReport_Node2_Node8_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_ChronosHelpFile_chm() As String
            Get
                Return ResourceManager.GetString("String_FrmTryRemaining_ChronosHelpFile_chm", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_workaddress_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmTryRemaining_workaddress_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LN_MODE_EDIT() As String
            Get
                Return ResourceManager.GetString("String_LN_MODE_EDIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_NumFolder_Seperator() As String
            Get
                Return ResourceManager.GetString("String_NumFolder_Seperator", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_SummaryView() As String
            Get
                Return ResourceManager.GetString("String_SummaryView", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_GoodsReceivingList() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_GoodsReceivingList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_PackingList() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_PackingList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_PickingList() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_PickingList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_PurchaseBillList() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_PurchaseBillList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_PurchaseOrder() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_PurchaseOrder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_PurchasePaymentList() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_PurchasePaymentList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_SalesOrder() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_SalesOrder", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_SalesQuotation() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_SalesQuotation", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Target_Form_Name_ShippingList() As String
            Get
                Return ResourceManager.GetString("String_Target_Form_Name_ShippingList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_TP_Inv() As String
            Get
                Return ResourceManager.GetString("String_TP_Inv", resourceCulture)
            End Get
        End Property

        ' The alert viewer's reservation and shelf-life tabs: the captions the localizer gives them.
        Friend ReadOnly Property String_TP_ItemReserve() As String
            Get
                Return String_COM_Item_Locked_Text
            End Get
        End Property

        Friend ReadOnly Property String_TP_ShelfLife() As String
            Get
                Return String_COM_Item_Shelf_Life_Text
            End Get
        End Property

        Friend ReadOnly Property String_XtraFrmStockTransfer_Text() As String
            Get
                Return ResourceManager.GetString("String_XtraFrmStockTransfer_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property text_frmCurrency_New() As String
            Get
                Return ResourceManager.GetString("text_frmCurrency_New", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TreeViewCustomReport() As String
            Get
                Return ResourceManager.GetString("TreeViewCustomReport", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TreeViewMCInventory() As String
            Get
                Return ResourceManager.GetString("TreeViewMCInventory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TreeViewPackList() As String
            Get
                Return ResourceManager.GetString("TreeViewPackList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TreeViewPickList() As String
            Get
                Return ResourceManager.GetString("TreeViewPickList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TreeViewPickMCInventory() As String
            Get
                Return ResourceManager.GetString("TreeViewPickMCInventory", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property TreeViewRequisition() As String
            Get
                Return ResourceManager.GetString("TreeViewRequisition", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts10() As String
            Get
                Return ResourceManager.GetString("ts10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts134() As String
            Get
                Return ResourceManager.GetString("ts134", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts14() As String
            Get
                Return ResourceManager.GetString("ts14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts177() As String
            Get
                Return ResourceManager.GetString("ts177", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts252() As String
            Get
                Return ResourceManager.GetString("ts252", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts31() As String
            Get
                Return ResourceManager.GetString("ts31", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts325() As String
            Get
                Return ResourceManager.GetString("ts325", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts326() As String
            Get
                Return ResourceManager.GetString("ts326", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts327() As String
            Get
                Return ResourceManager.GetString("ts327", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts332() As String
            Get
                Return ResourceManager.GetString("ts332", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts374() As String
            Get
                Return ResourceManager.GetString("ts374", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts375() As String
            Get
                Return ResourceManager.GetString("ts375", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts376() As String
            Get
                Return ResourceManager.GetString("ts376", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts377() As String
            Get
                Return ResourceManager.GetString("ts377", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts378() As String
            Get
                Return ResourceManager.GetString("ts378", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts379() As String
            Get
                Return ResourceManager.GetString("ts379", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts380() As String
            Get
                Return ResourceManager.GetString("ts380", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts384() As String
            Get
                Return ResourceManager.GetString("ts384", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts385() As String
            Get
                Return ResourceManager.GetString("ts385", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts405() As String
            Get
                Return ResourceManager.GetString("ts405", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts406() As String
            Get
                Return ResourceManager.GetString("ts406", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts407() As String
            Get
                Return ResourceManager.GetString("ts407", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts422() As String
            Get
                Return ResourceManager.GetString("ts422", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts437() As String
            Get
                Return ResourceManager.GetString("ts437", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts451() As String
            Get
                Return ResourceManager.GetString("ts451", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts469() As String
            Get
                Return ResourceManager.GetString("ts469", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts47() As String
            Get
                Return ResourceManager.GetString("ts47", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts480() As String
            Get
                Return ResourceManager.GetString("ts480", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts49() As String
            Get
                Return ResourceManager.GetString("ts49", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts495() As String
            Get
                Return ResourceManager.GetString("ts495", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts505() As String
            Get
                Return ResourceManager.GetString("ts505", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts511() As String
            Get
                Return ResourceManager.GetString("ts511", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts530() As String
            Get
                Return ResourceManager.GetString("ts530", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts66() As String
            Get
                Return ResourceManager.GetString("ts66", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ts7() As String
            Get
                Return ResourceManager.GetString("ts7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UnfinishedTask() As String
            Get
                Return ResourceManager.GetString("UnfinishedTask", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Unlock() As String
            Get
                Return ResourceManager.GetString("Unlock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property var_Lbl_Description() As String
            Get
                Return ResourceManager.GetString("var_Lbl_Description", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property var_Lbl_Item() As String
            Get
                Return ResourceManager.GetString("var_Lbl_Item", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property var_Lbl_Price() As String
            Get
                Return ResourceManager.GetString("var_Lbl_Price", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property var_Lbl_Quantity() As String
            Get
                Return ResourceManager.GetString("var_Lbl_Quantity", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Vo_Item_LocationCode() As String
            Get
                Return ResourceManager.GetString("Vo_Item_LocationCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Vo_Item_ServiceCode() As String
            Get
                Return ResourceManager.GetString("Vo_Item_ServiceCode", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property WATER_MARK_TRANSACTION_REF() As String
            Get
                Return ResourceManager.GetString("WATER_MARK_TRANSACTION_REF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property XtraFrmSupplier_Copy() As String
            Get
                Return ResourceManager.GetString("XtraFrmSupplier_Copy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property XtraFrmSupplier_Edit() As String
            Get
                Return ResourceManager.GetString("XtraFrmSupplier_Edit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property XtraFrmSupplier_New() As String
            Get
                Return ResourceManager.GetString("XtraFrmSupplier_New", resourceCulture)
            End Get
        End Property

    End Module
End Namespace

Option Strict On
Option Explicit On

Imports StringProtection

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_COM_gv_reserve_column3_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496150), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column4_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496228), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column5_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496306), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column6_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496384), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column7_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496462), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column8_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496540), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column9_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496618), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Sales_Amount_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496696), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_sales_order_no_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496768), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_sales_person_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496844), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_seq_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496910), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_serial_no_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(496964), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Shelf_Life_Days_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497030), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Ship_To_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497108), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Shipping_Address_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497170), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Shipping_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497250), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Sold_Date_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497314), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Sold_Month_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497380), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Sold_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497448), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Spec_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497512), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_status_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497568), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_StdSellPrice_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497628), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_stock_remark_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497700), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Supplier_Group_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497772), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Task_Code_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497848), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Task_Description_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497914), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_tax_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(497994), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Tel_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498048), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Test_Column1_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498102), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Adjusted_Items_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498174), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Amount_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498334), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Checked_Items_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498392), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Cost_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498478), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Hits_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498546), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_total_price_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498614), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Price_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498684), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Txn_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498748), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Total_Txn_Value_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498822), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Txn_Date_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498900), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Txn_Remark_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(498964), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Txn_Status_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499032), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_txn_task_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499100), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Txn_Type_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499164), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Unit_Cost_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499228), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_unit_price_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499294), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Unlocked_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499362), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_uom_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499434), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_UOM_Code_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499488), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_UOM_Description_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499546), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_UserID_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499618), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_v_do_no_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499678), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_v_invoice_no_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499740), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Value_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499812), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_vehicle_no_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499870), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Void_Date_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(499938), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Void_User_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500004), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Yet_to_Unlock_Caption() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500070), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_item_code_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500144), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Item_Group_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500198), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Item_Locked_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Item_Shelf_Life_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500328), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Item_Spec_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500394), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ItemDimension_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500464), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ItemEPCCode_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500526), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_ItemRetrieveType_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500584), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Label_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500652), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LabelControl_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500698), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500758), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LabelControl10_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500820), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LabelControl9_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500884), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlGroup1_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(500946), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlGroup3_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501036), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlGroup7_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501126), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem1_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501216), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501304), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem10_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501376), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem11_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501466), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem12_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501556), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem13_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501646), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem14_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501736), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_LayoutControlItem15_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringDecryptor.Decrypt(501826), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

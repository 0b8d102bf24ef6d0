Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_COM_gv_DO_No_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_DO_No_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_DocumentName_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_DocumentName_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_DocumentType_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_DocumentType_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_driver_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_driver_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Duration_Day_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Duration_Day_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_EPC_Code_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_EPC_Code_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Example_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Example_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ExistingNoofItem_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ExistingNoofItem_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ExistingNoofSerialNo_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ExistingNoofSerialNo_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_expiry_date_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_expiry_date_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Fax_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Fax_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Fax_No_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Fax_No_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_field_changes_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_field_changes_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_field_data_type_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_field_data_type_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_field_group_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_field_group_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_field_name_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_field_name_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_FieldName_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_FieldName_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_fixed_field_name_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_fixed_field_name_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Frequency_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Frequency_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_FullName_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_FullName_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_GeneratedSerialNo_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_GeneratedSerialNo_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Group_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Group_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_GroupDescription_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_GroupDescription_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_GroupName_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_GroupName_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Handling_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Handling_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Hits_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Hits_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ic_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ic_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ID_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ID_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_In_Qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_In_Qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Inventory_Balance_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Inventory_Balance_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_invoice_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_invoice_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_invoice_no_Caption1() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_invoice_no_Caption1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_category_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_category_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Category_Code_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Category_Code_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Category_Name_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Category_Name_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_code_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_code_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Code2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Code2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Cost_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Cost_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_desc_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_desc_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_description_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_description_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_epc_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_epc_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_group_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_group_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Group_Code_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Group_Code_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Group_Name_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Group_Name_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Limit_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Limit_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Purchased_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Purchased_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Remark_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Remark_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_reorder_level_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_reorder_level_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_spec_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_spec_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_specification_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_specification_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_item_specification2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_item_specification2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Suppplied_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Suppplied_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Item_Unlocked_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Item_Unlocked_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ItemCategory_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ItemCategory_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ItemGroup_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ItemGroup_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_KG_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_KG_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_label_Name_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_label_Name_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_LabelName_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_LabelName_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_labelName2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_labelName2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Last_In_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Last_In_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Last_Out_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Last_Out_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Last_User_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Last_User_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_LastModified_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_LastModified_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Lead_Time_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Lead_Time_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Lead_Time_Day_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Lead_Time_Day_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_level_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_level_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Level1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Level1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_line_total_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_line_total_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Location_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Location_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_location_code_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_location_code_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Location_Code_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Location_Code_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_location_type_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_location_type_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_lock_qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_lock_qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Lock_Qty_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Lock_Qty_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Locked_By_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Locked_By_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Locked_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Locked_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Locked_Qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Locked_Qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_lot_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_lot_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Max_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Max_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Message_Sent_To_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Message_Sent_To_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Min_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Min_Caption", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

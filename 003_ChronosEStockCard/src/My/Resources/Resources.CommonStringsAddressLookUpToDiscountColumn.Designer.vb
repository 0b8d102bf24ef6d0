Namespace My.Resources

    Friend Partial Module Resources

        Friend ReadOnly Property String_COM_GridLookUpEdit_Address_2_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(478608), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Country_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(478698), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Created_User_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(478784), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_cust_group_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(478880), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Customer_Code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(478972), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Customer_ID_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479070), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Customer_Name_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479164), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_event_code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_event_name_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479354), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_id_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479446), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Item_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479522), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Label_Cost_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479602), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_location_code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479694), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_location_description_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479792), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_serial_no_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479904), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_State_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(479994), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_supp_code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480076), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_supp_group_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480166), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_supp_name_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480258), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Supplier_Code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480348), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Supplier_Name_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480446), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Txn_No_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480544), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GridLookUpEdit_Type_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480628), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GroupControl1_Text() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480708), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GroupControlPanelInfo_Text() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480770), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GrpctrlAddress_Text() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480848), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_GrpctrlPhone_Text() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480912), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Add_Amount2_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(480972), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Advance_Payment_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481042), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Alternate_Item_Description_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481120), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Attention_To_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481220), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Available_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481292), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Available_Qty_Text() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481358), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Average_Hit_Item_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481426), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Average_Stock_Accuracy_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481506), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_BAG_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481598), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Balance_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481652), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Balance_Shelf_Life_Day_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481722), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Balance_Shelf_Life_Days_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481814), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Balance_Text() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481908), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_batch_no_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(481964), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Category_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482028), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482092), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_col_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482148), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Column_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482202), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Company_Code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Company_Name_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482334), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Contact_Person_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482406), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Convert_UOM_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482482), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Cost_Currency_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482552), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Created_User_ID_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482626), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_CreatedBy_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482704), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_CreatedDateTime_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482770), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_CTN_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482848), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_currency_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482902), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Currency_Code_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(482966), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Currency_Description_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483040), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Current_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483128), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Current_Inventory_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483190), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Current_Locked_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483272), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Current_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483356), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_CurrentlabelName_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483426), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_cust_po_no_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483506), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Customer_Address_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483574), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Customer_Group_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Customer_State_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483730), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_DataType_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483806), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Date_Reserved_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483870), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Date_Time_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(483944), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Deduct_Amount2_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484010), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_default_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484086), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_default_uom_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484148), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_delivery_date_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484218), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Deposit_Amount_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484292), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_desc_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484368), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_description_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484424), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Diff_Qty_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484494), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_DiffQty_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484558), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Dimension_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484620), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_discount_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484686), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Discount1_Caption() As String
            Get
                Return ResourceManager.GetString(Protection.StringTable.Lookup(484750), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

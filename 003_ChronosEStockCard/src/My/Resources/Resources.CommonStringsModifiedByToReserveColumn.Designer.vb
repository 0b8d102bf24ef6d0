Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_COM_gv_ModifiedBy_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ModifiedBy_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ModifiedDateTime_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ModifiedDateTime_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Month_To_Date_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Month_To_Date_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_net_amount_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_net_amount_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_No_of_Differ_Item_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_No_of_Differ_Item_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_No_of_Locked_Txn_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_No_of_Locked_Txn_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Opening_Qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Opening_Qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Opening_Stock_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Opening_Stock_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Operation_Task_Code_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Operation_Task_Code_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Operation_Task_Description_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Operation_Task_Description_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_order_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_order_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_ori_label_name_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_ori_label_name_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Other_Out_Qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Other_Out_Qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Others_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Others_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_our_do_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_our_do_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_our_invoice_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_our_invoice_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_our_po_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_our_po_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col10_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col10_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col3_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col3_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col4_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col4_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col5_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col5_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col6_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col6_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col7_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col7_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col8_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col8_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_out_reserve_col9_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_out_reserve_col9_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Packing_Code_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Packing_Code_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Packing_Name_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Packing_Name_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Payment_Term_Code_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Payment_Term_Code_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Payment_Term_Description_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Payment_Term_Description_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Pick_qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Pick_qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Pick_Qty1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Pick_Qty1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Picking_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Picking_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Picking_Txn_No_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Picking_Txn_No_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Position_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Position_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_price2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_price2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_price3_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_price3_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_price4_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_price4_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_price5_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_price5_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Printer_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Printer_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Priority_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Priority_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Profit_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Profit_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Profit1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Profit1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Qty_Balance_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Qty_Balance_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Qty_In_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Qty_In_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Qty_Out_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Qty_Out_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Qty_Sold_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Qty_Sold_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_QtyBalance_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_QtyBalance_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_QtyIN_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_QtyIN_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_QtyOUT_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_QtyOUT_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_quantity_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_quantity_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Racking_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Racking_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Ratio_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Ratio_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_remark_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_remark_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Reorder_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Reorder_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Reorder_Qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Reorder_Qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_required_qty_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_required_qty_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_Required_Qty_Text() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_Required_Qty_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col10_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col10_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col11_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col11_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col12_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col12_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col13_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col13_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col14_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col14_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col2_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col3_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col3_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col4_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col4_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col5_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col5_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col6_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col6_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col7_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col7_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col8_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col8_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_col9_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_col9_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column1_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column1_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column10_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column10_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column11_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column11_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column12_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column12_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column13_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column13_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column14_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column14_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_gv_reserve_column2_Caption() As String
            Get
                Return ResourceManager.GetString("String_COM_gv_reserve_column2_Caption", resourceCulture)
            End Get
        End Property

    End Module
End Namespace

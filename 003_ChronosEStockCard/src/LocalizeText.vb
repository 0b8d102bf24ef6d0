' Turns fixed caption keys, and some keys that read like control names, into display text from the
' project's string resources. A caller hands in one key and shows whatever string comes back. The
' single method first checks the language setting and may return at once. Otherwise one long
' Select Case compares the key with each listed text in order and reads the matching My.Resources
' property, so a key's translation depends on where its first case sits. The class holds no state
' and needs no setup or call order, so any instance can serve any form at any time.
Imports DevExpress.XtraNavBar
Imports System.Resources

''' <summary>
''' Holds the caption lookup and keeps no fields of its own, so every instance gives the same result
''' for the same key and setting.
''' </summary>
Public Class LocalizeText

    ''' <summary>
    ''' Maps a caption key to display text and never throws for unknown input. Under "en", or when
    ''' no case matches, it returns word unchanged: Nothing gives Nothing and an empty string gives
    ''' an empty string. Example: "Qty" gives "Qty" under "en" and the String_COM_gv_Qty_Caption
    ''' text under any other setting, while "qty" comes back as "qty" in every language.
    ''' </summary>
    Public Function GetLocalizeText(ByVal word As String) As String
        ' Only the exact value "en" skips translation. "EN", "en-US", an empty string or a Nothing
        ' setting all go on to the lookup below. The setting is read on every call, so a change to
        ' it applies to the next caption requested.
        If My.Settings.language = "en" Then
            ' Because this return comes before the Select Case, under "en" every key comes back as
            ' the raw key, including keys like "GrpctrlPhone" or "LayoutControlItem7". A caller
            ' that passes a control name and wants readable English text gets the name itself
            ' under "en".
            Return word
        End If

        ' Cases are tested from the top, and the first one whose text equals word returns. A key
        ' listed more than once always gets the resource of its earliest case, so a new case for a
        ' key already present has no effect unless it is placed above the earlier one. Matching is
        ' exact text under VB's default binary comparison (unless Option Compare Text is in
        ' effect), so spaces, underscores, punctuation and letter case are all part of the key.
        Select Case word
            ' Caption Phase 2
            Case "Value"
                ' The text comes from the generated My.Resources property. Its ResourceManager
                ' uses My.Resources.Culture, or the current UI culture when that is Nothing, and
                ' falls back to the neutral resources. The language setting checked above does not
                ' pick that culture; it only decides whether a lookup happens at all.
                Return My.Resources.String_COM_gv_Value_Caption
            ' Each case returns as soon as it matches, so one call reads at most one resource
            ' property. "Example" reads String_COM_gv_Example_Caption, and no case below it is
            ' compared.
            Case "Example"
                Return My.Resources.String_COM_gv_Example_Caption
            Case "Code"
                ' This is the first case for "Code", so String_COM_gv_Code_Caption is the text for
                ' that key under every setting other than "en".
                Return My.Resources.String_COM_gv_Code_Caption
            Case "Desc"
                ' "Desc" and "Description" read two different resources, so their translations can
                ' differ. Lowercase "desc" matches neither case and is returned as passed.
                Return My.Resources.String_COM_gv_desc_Caption
            Case "Description"
                Return My.Resources.String_COM_gv_description_Caption
            Case "Code"
                Return My.Resources.String_COM_gv_Code_Caption
            Case "Currency Code"
                ' The single space is part of the key. "CurrencyCode" or "Currency_Code" finds no
                ' case and is returned unchanged.
                Return My.Resources.String_COM_gv_Currency_Code_Caption
            Case "Currency Description"
                Return My.Resources.String_COM_gv_Currency_Description_Caption
            Case "Currently label Name"
                ' The key has a lowercase "label" between capitalised words. "Currently Label
                ' Name" does not match it and falls through to Case Else.
                Return My.Resources.String_COM_gv_CurrentlabelName_Caption
            Case "Field Name"
                ' "Field Name" and "field_name" a few cases down are separate keys with separate
                ' resources. A caller must pick one spelling, and the shown text follows the
                ' spelling it picks.
                Return My.Resources.String_COM_gv_FieldName_Caption
            Case "Label Name"
                Return My.Resources.String_COM_gv_LabelName_Caption
            ' "Label Name", "label_Name" and "labelName2" are three separate keys, each with its
            ' own resource.
            Case "label_Name"
                Return My.Resources.String_COM_gv_label_Name_Caption
            Case "labelName2"
                Return My.Resources.String_COM_gv_labelName2_Caption
            Case "field_name"
                Return My.Resources.String_COM_gv_field_name_Caption
            Case "field_group"
                ' The field_ keys are lowercase with underscores. A key built from another string
                ' matches only if it keeps exactly this case and these underscores.
                Return My.Resources.String_COM_gv_field_group_Caption
            Case "field_data_type"
                Return My.Resources.String_COM_gv_field_data_type_Caption
            Case "field_changes"
                Return My.Resources.String_COM_gv_field_changes_Caption
            Case "Operation"
                Return My.Resources.String_COM_Operation_Caption
            Case "Printer"
                Return My.Resources.String_COM_gv_Printer_Caption
            Case "Label_Text"
                ' The resource here ends in _Text rather than _Caption. That suffix is only part
                ' of the property name: the lookup works the same way for both, and only the Case
                ' text decides which property is read.
                Return My.Resources.String_COM_Label_Text
            Case "LastModified"
                ' "LastModified" and "ModifiedDateTime" further down are different keys, each with
                ' its own resource.
                Return My.Resources.String_COM_gv_LastModified_Caption
            ' "location_code" and "Location Code" (further down, with a space and capitals) are
            ' separate keys.
            Case "location_code"
                Return My.Resources.String_COM_location_code_Text
            Case "ExistingNoofItem"
                Return My.Resources.String_COM_gv_ExistingNoofItem_Caption
            Case "ExistingNoofSerialNo"
                Return My.Resources.String_COM_gv_ExistingNoofSerialNo_Caption
            Case "GeneratedSerialNo"
                Return My.Resources.String_COM_gv_GeneratedSerialNo_Caption
            Case "item_code"
                ' This is the first "item_code" case, so String_COM_gv_item_code_Caption is what
                ' that exact lowercase key returns.
                Return My.Resources.String_COM_gv_item_code_Caption
            Case "item_description"
                Return My.Resources.String_COM_gv_item_description_Caption
            ' "item_desc" shares the item_description resource with the key above, so a change to
            ' that translation changes both captions.
            Case "item_desc"
                Return My.Resources.String_COM_gv_item_description_Caption
            Case "level"
                ' "level" and "Level1" further down are distinct keys. "Level" with a capital L
                ' matches neither and is returned unchanged.
                Return My.Resources.String_COM_gv_level_Caption
            Case "col"
                ' "col" is its own key, separate from "Column" and from the reserve_col family.
                ' Only the exact three letters in lowercase match here.
                Return My.Resources.String_COM_gv_col_Caption
            ' "Item_Code" and "item_code" are separate keys with separate resources, so the
            ' caption shown depends on the exact case the caller passes.
            Case "Item_Code"
                Return My.Resources.String_COM_gv_Item_Code2_Caption
            Case "location_code"
                Return My.Resources.String_COM_gv_location_code_Caption
            Case "default"
                ' Only lowercase "default" matches this case. "Default" or "DEFAULT" goes to Case
                ' Else. "default_uom" further down is another key entirely.
                Return My.Resources.String_COM_gv_default_Caption
            Case "CTN"
                ' "CTN", "BAG" and "KG" match only in capitals. "ctn" or "Kg" finds no case and is
                ' shown exactly as passed.
                Return My.Resources.String_COM_gv_CTN_Caption
            Case "BAG"
                Return My.Resources.String_COM_gv_BAG_Caption
            Case "KG"
                Return My.Resources.String_COM_gv_KG_Caption
            Case "item_specification"
                ' This is the first "item_specification" case, so that key reads the
                ' item_specification2 resource.
                Return My.Resources.String_COM_gv_item_specification2_Caption
            Case "StdSellPrice"
                ' After "StdSellPrice" the price keys run "price2" to "price5". There is no
                ' "price" or "price1" case, so those keys come back unchanged.
                Return My.Resources.String_COM_gv_StdSellPrice_Caption
            Case "price2"
                Return My.Resources.String_COM_gv_price2_Caption
            Case "price3"
                Return My.Resources.String_COM_gv_price3_Caption
            Case "price4"
                Return My.Resources.String_COM_gv_price4_Caption
            Case "price5"
                Return My.Resources.String_COM_gv_price5_Caption
            Case "GroupName"
                ' "GroupName", "Group" and "GroupDescription" are three separate keys with three
                ' resources. A space or underscore inside any of them stops the match.
                Return My.Resources.String_COM_gv_GroupName_Caption
            Case "GroupDescription"
                Return My.Resources.String_COM_gv_GroupDescription_Caption
            Case "UserID"
                Return My.Resources.String_COM_gv_UserID_Caption
            Case "FullName"
                Return My.Resources.String_COM_gv_FullName_Caption
            Case "DocumentType"
                Return My.Resources.String_COM_gv_DocumentType_Caption
            Case "DocumentName"
                Return My.Resources.String_COM_gv_DocumentName_Caption
            Case "Category"
                ' This is the first "Category" case, so String_COM_gv_Category_Caption is the text
                ' for that key.
                Return My.Resources.String_COM_gv_Category_Caption
            Case "ModifiedBy"
                Return My.Resources.String_COM_gv_ModifiedBy_Caption
            Case "CreatedDateTime"
                ' This is the first "CreatedDateTime" case. It decides the text returned for that
                ' key.
                Return My.Resources.String_COM_gv_CreatedDateTime_Caption
            Case "ModifiedDateTime"
                Return My.Resources.String_COM_gv_ModifiedDateTime_Caption
            ' One key gives one text everywhere. Any grid column, lookup editor or layout item
            ' that passes "Supplier Group" gets the text chosen for that key, whatever kind of
            ' control asks for it.
            Case "Supplier Group"
                Return My.Resources.String_COM_LookUpEdit_Supplier_Group_Caption
            Case "Customer Group"
                ' This is the first "Customer Group" case, so that key reads the LookUpEdit
                ' resource rather than the gv one named later. "cust_group" is a separate key with
                ' its own resource.
                Return My.Resources.String_COM_LookUpEdit_Customer_Group_Caption
            Case "uom"
                ' Lowercase "uom" is one key. "UOM Code", "UOM Description" and "default_uom" are
                ' others, and uppercase "UOM" on its own has no case.
                Return My.Resources.String_COM_gv_uom_Caption
            Case "sales_order_no"
                ' This is the first "sales_order_no" case, so that key returns
                ' String_COM_sales_order_no_Caption.
                Return My.Resources.String_COM_sales_order_no_Caption
            Case "Customer Name"
                Return My.Resources.String_COM_GridLookUpEdit_Customer_Name_Caption
            Case "Customer Code"
                Return My.Resources.String_COM_GridLookUpEdit_Customer_Code_Caption
            Case "Customer"
                ' This is the first "Customer" case, so that key gives String_COM_Customer_Text.
                ' "Customer Name", "Customer Code", "Customer ID" and "Customer_ID" each have
                ' cases of their own.
                Return My.Resources.String_COM_Customer_Text
            Case "Txn No"
                Return My.Resources.String_COM_GridLookUpEdit_Txn_No_Caption
            Case "Address 1"
                ' The space before the digit is part of the key. "Address 1" matches, while
                ' "Address1" finds no case and is returned as passed.
                Return My.Resources.String_COM_GridLookUpEdit_Address_1_Caption
            Case "Address 2"
                Return My.Resources.String_COM_GridLookUpEdit_Address_2_Caption
            Case "Country"
                Return My.Resources.String_COM_GridLookUpEdit_Country_Caption
            Case "Created User"
                Return My.Resources.String_COM_GridLookUpEdit_Created_User_Caption
            Case "Customer ID"
                Return My.Resources.String_COM_GridLookUpEdit_Customer_ID_Caption
            Case "event_code"
                ' This is the first "event_code" case, so that key reads the GridLookUpEdit
                ' resource. "event_desc" and "event_name" are separate keys.
                Return My.Resources.String_COM_GridLookUpEdit_event_code_Caption
            Case "event_name"
                Return My.Resources.String_COM_GridLookUpEdit_event_name_Caption
            Case "id"
                ' Lowercase "id" returns the GridLookUpEdit id resource, while uppercase "ID"
                ' further down returns a gv resource. The two can show different text.
                Return My.Resources.String_COM_GridLookUpEdit_id_Caption
            Case "Item"
                Return My.Resources.String_COM_GridLookUpEdit_Item_Caption
            Case "location_description"
                Return My.Resources.String_COM_GridLookUpEdit_location_description_Caption
            Case "Rack"
                ' "Rack" and "Racking" are different keys. A caller passing "Racking" does not get
                ' the "Rack" text, and the reverse holds too.
                Return My.Resources.String_COM_Rack_Caption
            Case "State"
                Return My.Resources.String_COM_GridLookUpEdit_State_Caption
            Case "supp_code"
                ' "supp_code" and "supp_name" are distinct from "Supplier Code" and "Supplier
                ' Name" below. All four have their own resources, so the shown text depends on
                ' which form the caller uses.
                Return My.Resources.String_COM_GridLookUpEdit_supp_code_Caption
            Case "supp_name"
                Return My.Resources.String_COM_GridLookUpEdit_supp_name_Caption
            Case "Supplier Code"
                Return My.Resources.String_COM_GridLookUpEdit_Supplier_Code_Caption
            Case "Supplier Name"
                Return My.Resources.String_COM_GridLookUpEdit_Supplier_Name_Caption
            Case "Type"
                ' This is the first "Type" case, so that key reads the GridLookUpEdit Type
                ' resource.
                Return My.Resources.String_COM_GridLookUpEdit_Type_Caption
            Case "UOM Code"
                ' This is the first "UOM Code" case, so that key returns the LookUpEdit resource
                ' rather than the gv _Text one named later.
                Return My.Resources.String_COM_LookUpEdit_UOM_Code_Caption
            Case "serial_no"
                ' This is the first "serial_no" case, so the GridLookUpEdit serial_no resource is
                ' what that key returns. Capitalised "Serial_No" is a separate key.
                Return My.Resources.String_COM_GridLookUpEdit_serial_no_Caption
            Case "supp_group"
                Return My.Resources.String_COM_GridLookUpEdit_supp_group_Caption
            Case "Txn_DateTime"
                Return My.Resources.String_COM_Txn_DateTime_Caption
            Case "area"
                Return My.Resources.String_COM_area_Caption
            Case "cust_group"
                Return My.Resources.String_COM_GridLookUpEdit_cust_group_Caption
            Case "serial_no"
                Return My.Resources.String_COM_GridLookUpEdit_serial_no_Caption
            Case "supp_group"
                Return My.Resources.String_COM_GridLookUpEdit_supp_group_Caption
            Case "expiry_date"
                ' "expiry_date" and "ExpireDate" are different keys with different resources. A
                ' caller using one spelling never gets the other's text.
                Return My.Resources.String_COM_gv_expiry_date_Caption
            Case "Label_Cost"
                Return My.Resources.String_COM_GridLookUpEdit_Label_Cost_Caption
            Case "item_desc"
                Return My.Resources.String_COM_gv_item_desc_Caption
            Case "item_specification"
                Return My.Resources.String_COM_gv_item_specification_Caption
            Case "ItemCategory"
                Return My.Resources.String_COM_gv_ItemCategory_Caption
            Case "ItemGroup"
                Return My.Resources.String_COM_gv_ItemGroup_Caption
            Case "Packing"
                ' "Packing", "Pack", "Packing Code" and "Packing Name" are four separate keys,
                ' each read from its own resource.
                Return My.Resources.String_COM_Packing_Text
            Case "ExpireDate"
                Return My.Resources.String_COM_ExpireDate_Text
            Case "batch_no"
                Return My.Resources.String_COM_gv_batch_no_Caption
            Case "unit_price"
                ' "unit_price", "Unit Cost" and "Item Cost" are separate keys. None of them
                ' matches if passed with other spacing or case.
                Return My.Resources.String_COM_gv_unit_price_Caption
            Case "lot_no"
                Return My.Resources.String_COM_gv_lot_no_Caption
            Case "cust_po_no"
                ' "cust_po_no", "our_po_no", "PO No" and "Our_PO_No" are all distinct keys, each
                ' mapped to its own resource.
                Return My.Resources.String_COM_gv_cust_po_no_Caption
            Case "our_po_no"
                Return My.Resources.String_COM_gv_our_po_no_Caption
            Case "v_do_no"
                Return My.Resources.String_COM_gv_v_do_no_Caption
            Case "v_invoice_no"
                Return My.Resources.String_COM_gv_v_invoice_no_Caption
            Case "our_do_no"
                Return My.Resources.String_COM_gv_our_do_no_Caption
            ' "remark" is a different key from "Remark" further down, and the two return different
            ' resources.
            Case "remark"
                Return My.Resources.String_COM_gv_remark_Caption
            Case "sales_order_no"
                Return My.Resources.String_COM_gv_sales_order_no_Caption
            Case "currency"
                ' Lowercase "currency" matches here. "Currency", with a capital C, matches a case
                ' among the layout items further down and returns a different resource.
                Return My.Resources.String_COM_gv_currency_Caption
            Case "ExpireDate"
                Return My.Resources.String_COM_ExpireDate_Text
            Case "EStockCardSerialNo"
                Return My.Resources.String_COM_EStockCardSerialNo_Text
            Case "OperationTask"
                Return My.Resources.String_COM_OperationTask_Text
            Case "ReferenceNo"
                Return My.Resources.String_COM_ReferenceNo_Text
            Case "ItemDimension"
                Return My.Resources.String_COM_ItemDimension_Text
            Case "ItemEPCCode"
                ' "ItemEPCCode", "EPC Code" and "Item_EPC" are three separate keys with three
                ' resources.
                Return My.Resources.String_COM_ItemEPCCode_Text
            Case "ManufacturerName"
                Return My.Resources.String_COM_ManufacturerName_Text
            Case "WorkOrderNo"
                Return My.Resources.String_COM_WorkOrderNo_Text
            Case "CustomerInvoiceNo"
                Return My.Resources.String_COM_CustomerInvoiceNo_Text
            Case "ProductStage"
                Return My.Resources.String_COM_ProductStage_Text
            Case "ManufacturingDate"
                Return My.Resources.String_COM_ManufacturingDate_Text
            Case "our_invoice_no"
                ' Lowercase "our_invoice_no" and capitalised "Our_Invoice_No" further down are
                ' separate keys with separate resources.
                Return My.Resources.String_COM_gv_our_invoice_no_Caption
            Case "Item Reorder"
                ' The resource read here is named after FrmMain. Any caller that passes "Item
                ' Reorder" gets this same text, whatever form it is on.
                Return My.Resources.String_FrmMain_tvRC_ndItem_nd12_Text
            Case "SellingCurrency"
                Return My.Resources.String_COM_SellingCurrency_Text
            Case "ItemRetrieveType"
                Return My.Resources.String_COM_ItemRetrieveType_Text
            Case "TxnUser"
                Return My.Resources.String_COM_TxnUser_Text
            Case "NoofLocation"
                Return My.Resources.String_COM_NoofLocation_Text
            Case "event_code"
                Return My.Resources.String_FrmAlertMessageViewer_gvInv_event_code_Caption
            Case "event_desc"
                ' "event_desc" appears only once in the list, so it always maps to this
                ' FrmAlertMessageViewer resource.
                Return My.Resources.String_FrmAlertMessageViewer_gvInv_event_desc_Caption

                ' additional caption 1/7/2010
            Case "Min"
                ' "Min", "Reorder" and "Max" are single-word keys. "Reorder_Qty" and "Max" in
                ' other spellings are separate keys or fall to Case Else.
                Return My.Resources.String_COM_gv_Min_Caption
            Case "Reorder"
                Return My.Resources.String_COM_gv_Reorder_Caption
            Case "Max"
                Return My.Resources.String_COM_gv_Max_Caption
            Case "Total"
                Return My.Resources.String_COM_gv_Total_Caption
            Case "Available"
                ' "Available" and "Available Qty" are two keys. Passing "Available" never yields
                ' the "Available Qty" text.
                Return My.Resources.String_COM_gv_Available_Caption
            Case "Locked"
                ' "Locked", "Locked By", "Locked Qty", "Item Locked" and "Current Locked Qty" are
                ' all distinct keys. A match needs the whole string, not a prefix.
                Return My.Resources.String_COM_gv_Locked_Caption
            Case "Group"
                Return My.Resources.String_COM_gv_Group_Caption
            Case "Category"
                Return My.Resources.String_COM_gv_Category_Caption
            Case "Lead Time"
                ' "Lead Time", with a space, and "Lead_Time_Day", with underscores, are different
                ' keys with different resources.
                Return My.Resources.String_COM_gv_Lead_Time_Caption
            Case "Spec"
                Return My.Resources.String_COM_gv_Spec_Caption
            Case "Location"
                ' "Location" and "Location Code" are separate keys. Only the exact two-word form
                ' gets the code caption.
                Return My.Resources.String_COM_gv_Location_Caption
            Case "Last In"
                Return My.Resources.String_COM_gv_Last_In_Caption
            Case "Last Out"
                Return My.Resources.String_COM_gv_Last_Out_Caption
            Case "EPC Code"
                Return My.Resources.String_COM_gv_EPC_Code_Caption
            Case "Test Column1"
                ' The key has a space between "Test" and "Column1". "TestColumn1" or
                ' "Test_Column1" finds no case.
                Return My.Resources.String_COM_gv_Test_Column1_Caption
            ' The lowercase reserve_col keys run from 2 to 10. "Reserve_Col1" and "Reserve_col11"
            ' to "Reserve_col14" further down start with a capital R and are distinct keys, so the
            ' caller's exact spelling decides which case matches.
            Case "reserve_col2"
                Return My.Resources.String_COM_gv_reserve_col2_Caption
            Case "reserve_col3"
                Return My.Resources.String_COM_gv_reserve_col3_Caption
            Case "reserve_col4"
                Return My.Resources.String_COM_gv_reserve_col4_Caption
            Case "reserve_col5"
                Return My.Resources.String_COM_gv_reserve_col5_Caption
            Case "reserve_col6"
                Return My.Resources.String_COM_gv_reserve_col6_Caption
            Case "reserve_col7"
                Return My.Resources.String_COM_gv_reserve_col7_Caption
            Case "reserve_col8"
                Return My.Resources.String_COM_gv_reserve_col8_Caption
            Case "reserve_col9"
                Return My.Resources.String_COM_gv_reserve_col9_Caption
            Case "reserve_col10"
                Return My.Resources.String_COM_gv_reserve_col10_Caption
            ' The out_reserve keys cover 1 to 9 only; any other number falls through to Case Else
            ' and is returned unchanged.
            Case "out_reserve_col1"
                Return My.Resources.String_COM_gv_out_reserve_col1_Caption
            Case "out_reserve_col2"
                Return My.Resources.String_COM_gv_out_reserve_col2_Caption
            Case "out_reserve_col3"
                Return My.Resources.String_COM_gv_out_reserve_col3_Caption
            Case "out_reserve_col4"
                Return My.Resources.String_COM_gv_out_reserve_col4_Caption
            Case "out_reserve_col5"
                Return My.Resources.String_COM_gv_out_reserve_col5_Caption
            Case "out_reserve_col6"
                Return My.Resources.String_COM_gv_out_reserve_col6_Caption
            Case "out_reserve_col7"
                Return My.Resources.String_COM_gv_out_reserve_col7_Caption
            Case "out_reserve_col8"
                Return My.Resources.String_COM_gv_out_reserve_col8_Caption
            Case "out_reserve_col9"
                Return My.Resources.String_COM_gv_out_reserve_col9_Caption
            Case "Qty"
                Return My.Resources.String_COM_gv_Qty_Caption
            Case "Last User"
                Return My.Resources.String_COM_gv_Last_User_Caption
            Case "Unit Cost"
                Return My.Resources.String_COM_gv_Unit_Cost_Caption
            Case "Current Qty"
                Return My.Resources.String_COM_gv_Current_Qty_Caption
            Case "Txn Type"
                Return My.Resources.String_COM_gv_Txn_Type_Caption
            Case "Qty In"
                ' "Qty In" and "Qty Out" use spaces, "QtyIN" and "QtyOUT" below use no space and
                ' capitals, and "In Qty" reverses the words. Each of these is its own key.
                Return My.Resources.String_COM_gv_Qty_In_Caption
            Case "Qty Out"
                Return My.Resources.String_COM_gv_Qty_Out_Caption
            Case "Qty Balance"
                ' "Qty Balance" and "QtyBalance" further down are two keys with two resources, so
                ' the space decides which text is shown.
                Return My.Resources.String_COM_gv_Qty_Balance_Caption
            Case "Inventory Balance"
                Return My.Resources.String_COM_gv_Inventory_Balance_Caption
            Case "Txn Date"
                Return My.Resources.String_COM_gv_Txn_Date_Caption
            Case "Opening Stock"
                Return My.Resources.String_COM_gv_Opening_Stock_Caption
            Case "QtyIN"
                Return My.Resources.String_COM_gv_QtyIN_Caption
            Case "QtyOUT"
                Return My.Resources.String_COM_gv_QtyOUT_Caption
            Case "Shelf Life Days"
                ' "Shelf Life Days", "Balance Shelf Life Days" and "Balance Shelf Life (Day)" are
                ' three separate keys. A trailing "s" or the parenthesised form changes the match.
                Return My.Resources.String_COM_gv_Shelf_Life_Days_Caption
            Case "Balance Shelf Life Days"
                Return My.Resources.String_COM_gv_Balance_Shelf_Life_Days_Caption
            Case "Txn Status"
                Return My.Resources.String_COM_gv_Txn_Status_Caption
            Case "Total Checked Items"
                Return My.Resources.String_COM_gv_Total_Checked_Items_Caption
            Case "Total Adjusted Items"
                Return My.Resources.String_COM_gv_Total_Adjusted_Items_Caption
            Case "item_code"
                Return My.Resources.String_COM_item_code_Text
            Case "Diff Qty"
                ' This is the first "Diff Qty" case, so that key reads gv_Diff_Qty. It does not
                ' read gv_DiffQty, which is named later.
                Return My.Resources.String_COM_gv_Diff_Qty_Caption
            Case "Item Locked"
                ' "Item Locked" reads a _Text resource while "Item Unlocked" reads a gv _Caption
                ' resource. The two keys are not tied to each other in any way.
                Return My.Resources.String_COM_Item_Locked_Text
            Case "Item Unlocked"
                Return My.Resources.String_COM_gv_Item_Unlocked_Caption
            Case "Yet to Unlock"
                Return My.Resources.String_COM_gv_Yet_to_Unlock_Caption
            Case "Locked By"
                Return My.Resources.String_COM_gv_Locked_By_Caption
            Case "ID"
                Return My.Resources.String_COM_gv_ID_Caption
            Case "Unlocked Qty"
                Return My.Resources.String_COM_gv_Unlocked_Qty_Caption
            Case "Locked Qty"
                Return My.Resources.String_COM_gv_Locked_Qty_Caption
            Case "Txn Remark"
                Return My.Resources.String_COM_gv_Txn_Remark_Caption
            Case "Item Remark"
                Return My.Resources.String_COM_gv_Item_Remark_Caption
            Case "Current Locked Qty"
                Return My.Resources.String_COM_gv_Current_Locked_Qty_Caption
            Case "No of Locked Txn"
                Return My.Resources.String_COM_gv_No_of_Locked_Txn_Caption
            Case "Message Sent To"
                Return My.Resources.String_COM_gv_Message_Sent_To_Caption
            Case "Date Reserved"
                Return My.Resources.String_COM_gv_Date_Reserved_Caption
            ' The parentheses and the space before them are part of the key.
            Case "Duration (Day)"
                Return My.Resources.String_COM_gv_Duration_Day_Caption
            Case "Balance Shelf Life (Day)"
                Return My.Resources.String_COM_gv_Balance_Shelf_Life_Day_Caption
            Case "Date Time"
                Return My.Resources.String_COM_gv_Date_Time_Caption
            Case "Current"
                Return My.Resources.String_COM_gv_Current_Caption
            Case "Month To Date"
                Return My.Resources.String_COM_gv_Month_To_Date_Caption
            Case "Item Purchased"
                Return My.Resources.String_COM_gv_Item_Purchased_Caption
            Case "invoice_no"
                ' "invoice_no", "our_invoice_no" and "v_invoice_no" are three separate keys, each
                ' with its own resource.
                Return My.Resources.String_COM_gv_invoice_no_Caption
            Case "Created User ID"
                Return My.Resources.String_COM_gv_Created_User_ID_Caption
            Case "Customer Address"
                Return My.Resources.String_COM_gv_Customer_Address_Caption
            Case "Customer"
                Return My.Resources.String_COM_Customer_Text
            Case "Tel"
                Return My.Resources.String_COM_gv_Tel_Caption
            Case "Fax"
                ' "Fax", "Fax No" and "lblFax" are three different keys with three different
                ' resources.
                Return My.Resources.String_COM_gv_Fax_Caption
            Case "Attention To"
                Return My.Resources.String_COM_gv_Attention_To_Caption
            Case "Ship To"
                ' This is the first "Ship To" case, so that key returns the gv Ship_To resource.
                ' "Shipping Address" and "lycShipAddress" are separate keys.
                Return My.Resources.String_COM_gv_Ship_To_Caption
            Case "Shipping Address"
                Return My.Resources.String_COM_gv_Shipping_Address_Caption
            Case "driver"
                Return My.Resources.String_COM_gv_driver_Caption
            Case "vehicle_no"
                ' These are the first "vehicle_no" and "ic_no" cases, so those keys read gv
                ' resources and not the LayoutControlItem ones named later.
                Return My.Resources.String_COM_gv_vehicle_no_Caption
            Case "ic_no"
                Return My.Resources.String_COM_gv_ic_no_Caption
            Case "Shipping"
                Return My.Resources.String_COM_gv_Shipping_Caption
            Case "Handling"
                Return My.Resources.String_COM_gv_Handling_Caption
            Case "Add Amount2"
                ' "Add Amount2" and "lycAddAmount2" are different keys. Only the spelling with a
                ' space and no prefix matches here.
                Return My.Resources.String_COM_gv_Add_Amount2_Caption
            Case "Deposit Amount"
                Return My.Resources.String_COM_gv_Deposit_Amount_Caption
            Case "Advance Payment"
                Return My.Resources.String_COM_gv_Advance_Payment_Caption
            Case "Deduct Amount2"
                Return My.Resources.String_COM_gv_Deduct_Amount2_Caption
            Case "Opening Qty"
                Return My.Resources.String_COM_gv_Opening_Qty_Caption
            Case "In Qty"
                Return My.Resources.String_COM_gv_In_Qty_Caption
            Case "Sold Qty"
                Return My.Resources.String_COM_gv_Sold_Qty_Caption
            Case "Other Out Qty"
                Return My.Resources.String_COM_gv_Other_Out_Qty_Caption
            Case "Sales Amount"
                Return My.Resources.String_COM_gv_Sales_Amount_Caption
            Case "Item Cost"
                Return My.Resources.String_COM_gv_Item_Cost_Caption
            Case "Cost Currency"
                Return My.Resources.String_COM_gv_Cost_Currency_Caption
            Case "Discount1"
                ' "Discount1" and "discount" are separate keys. The digit and the capital D are
                ' both part of this one.
                Return My.Resources.String_COM_gv_Discount1_Caption
            Case "Profit"
                ' "Profit" and "Profit1" are separate keys, each with its own resource.
                Return My.Resources.String_COM_gv_Profit_Caption
            Case "Qty Sold"
                Return My.Resources.String_COM_gv_Qty_Sold_Caption
            Case "Profit1"
                Return My.Resources.String_COM_gv_Profit1_Caption
            Case "Sold Date"
                Return My.Resources.String_COM_gv_Sold_Date_Caption
            Case "Sold Month"
                Return My.Resources.String_COM_gv_Sold_Month_Caption
            Case "Customer State"
                Return My.Resources.String_COM_gv_Customer_State_Caption
            ' "status" here and "Status" among the layout items below are different keys with
            ' different resources.
            Case "status"
                Return My.Resources.String_COM_gv_status_Caption
            Case "Priority"
                Return My.Resources.String_COM_gv_Priority_Caption
            Case "delivery_date"
                Return My.Resources.String_COM_gv_delivery_date_Caption
            Case "DO_No"
                Return My.Resources.String_COM_gv_DO_No_Caption
            Case "required_qty"
                ' Lowercase "required_qty" and "Required Qty" further down are distinct keys with
                ' distinct resources.
                Return My.Resources.String_COM_gv_required_qty_Caption
            Case "Pick qty"
                ' "Pick qty" has a lowercase q and a space, while "Pick_Qty1" has an underscore, a
                ' capital Q and a digit. They are two separate keys.
                Return My.Resources.String_COM_gv_Pick_qty_Caption
            Case "Pick_Qty1"
                Return My.Resources.String_COM_gv_Pick_Qty1_Caption
            Case "sales person"
                ' This key is lowercase with a space. "Sales Person" or "sales_person" is returned
                ' unchanged.
                Return My.Resources.String_COM_gv_sales_person_Text
            Case "Payment Term"
                ' "Payment Term" is its own key. "Payment Term Code", "Payment Term Description"
                ' and "lblPaymentTerm" each need their own exact text.
                Return My.Resources.String_COM_Payment_Term_Text
            Case "net_amount"
                Return My.Resources.String_COM_gv_net_amount_Caption
            ' "Reserve_Column1" to "Reserve_Column14" are a separate set of keys from the
            ' reserve_col and Reserve_Col keys, each with its own resource.
            Case "Reserve_Column1"
                Return My.Resources.String_COM_gv_reserve_column1_Caption
            Case "Reserve_Column2"
                Return My.Resources.String_COM_gv_reserve_column2_Caption
            Case "Reserve_Column3"
                Return My.Resources.String_COM_gv_reserve_column3_Caption
            Case "Reserve_Column4"
                Return My.Resources.String_COM_gv_reserve_column4_Caption
            Case "Reserve_Column5"
                Return My.Resources.String_COM_gv_reserve_column5_Caption
            Case "Reserve_Column6"
                Return My.Resources.String_COM_gv_reserve_column6_Caption
            Case "Reserve_Column7"
                Return My.Resources.String_COM_gv_reserve_column7_Caption
            Case "Reserve_Column8"
                Return My.Resources.String_COM_gv_reserve_column8_Caption
            Case "Reserve_Column9"
                Return My.Resources.String_COM_gv_reserve_column9_Caption
            Case "Reserve_Column10"
                Return My.Resources.String_COM_gv_reserve_column10_Caption
            Case "Reserve_Column11"
                Return My.Resources.String_COM_gv_reserve_column11_Caption
            Case "Reserve_Column12"
                Return My.Resources.String_COM_gv_reserve_column12_Caption
            Case "Reserve_Column13"
                Return My.Resources.String_COM_gv_reserve_column13_Caption
            Case "Reserve_Column14"
                Return My.Resources.String_COM_gv_reserve_column14_Caption
            ' A caller must pass the key with exactly this spelling to get the translation; any
            ' other spelling is returned unchanged.
            Case "Item Suppplied"
                Return My.Resources.String_COM_gv_Item_Suppplied_Caption
            Case "default_uom"
                Return My.Resources.String_COM_gv_default_uom_Caption
            Case "Convert UOM"
                Return My.Resources.String_COM_gv_Convert_UOM_Caption
            Case "Alternate Item"
                ' "Alternate Item" and "Alternate_Item_Description" are separate keys, each read
                ' from its own resource.
                Return My.Resources.String_COM_Alternate_Item_Text
            Case "Supplier Group"
                Return My.Resources.String_COM_gv_Supplier_Group_Caption
            Case "Contact Person"
                Return My.Resources.String_COM_gv_Contact_Person_Caption
            Case "Position"
                Return My.Resources.String_COM_gv_Position_Caption
            Case "Email"
                ' "Email" and "Customer Email" are different keys. The longer one reads a
                ' LayoutControlItem resource, not this one.
                Return My.Resources.String_COM_Email_Text
            Case "Purchase Item"
                Return My.Resources.String_COM_Purchase_Item_Text
            ' Keys such as this one read as control names rather than captions. The string the
            ' caller passes must match them exactly, just like caption keys.
            Case "GrpctrlPhone"
                Return My.Resources.String_COM_GrpctrlPhone_Text
            Case "Fax No"
                Return My.Resources.String_COM_gv_Fax_No_Caption
            Case "Reserve_Col1"
                ' "Reserve_Col1" has a capital C, while "Reserve_col11" to "Reserve_col14" use a
                ' lowercase c. Each is matched only as written.
                Return My.Resources.String_COM_gv_reserve_col1_Caption
            Case "Reserve_col11"
                Return My.Resources.String_COM_gv_reserve_col11_Caption
            Case "Reserve_col12"
                Return My.Resources.String_COM_gv_reserve_col12_Caption
            Case "Reserve_col13"
                Return My.Resources.String_COM_gv_reserve_col13_Caption
            Case "Reserve_col14"
                Return My.Resources.String_COM_gv_reserve_col14_Caption
            Case "Customer Group"
                Return My.Resources.String_COM_gv_Customer_Group_Caption
            Case "Racking"
                Return My.Resources.String_COM_gv_Racking_Caption
            Case "Column"
                Return My.Resources.String_COM_gv_Column_Caption
            Case "Level1"
                Return My.Resources.String_COM_gv_Level1_Caption
            Case "Limit"
                ' The key "Limit" reads a resource named Item_Limit. The Case text, not the
                ' resource name, is what the caller must pass.
                Return My.Resources.String_COM_gv_Item_Limit_Caption
            Case "Mix Serial No"
                Return My.Resources.String_COM_Mix_Serial_No_Text
            Case "Fixed Item"
                Return My.Resources.String_COM_Fixed_Item_Text
            Case "Hits"
                ' "Hits" and "Total_Hits" are separate keys. "Total_Txn_Qty" and "Total_Txn_Value"
                ' below are also distinct from each other.
                Return My.Resources.String_COM_gv_Hits_Caption
            Case "Total_Hits"
                Return My.Resources.String_COM_gv_Total_Hits_Caption
            Case "Total_Txn_Qty"
                Return My.Resources.String_COM_gv_Total_Txn_Qty_Caption
            Case "Current_Inventory"
                Return My.Resources.String_COM_gv_Current_Inventory_Caption
            Case "Max"
                Return My.Resources.String_COM_gv_Max_Caption
            Case "No_of_Differ_Item"
                Return My.Resources.String_COM_gv_No_of_Differ_Item_Caption
            Case "Average_Hit_Item"
                Return My.Resources.String_COM_gv_Average_Hit_Item_Caption
            Case "Total_Txn_Value"
                Return My.Resources.String_COM_gv_Total_Txn_Value_Caption
            Case "Task Code"
                ' "Task Code", "Operation_Task_Code" and "OperationTask" are three unrelated keys
                ' with their own resources.
                Return My.Resources.String_COM_gv_Task_Code_Caption
            Case "Task Description"
                Return My.Resources.String_COM_gv_Task_Description_Caption
            Case "Total_Cost"
                Return My.Resources.String_COM_gv_Total_Cost_Caption
            Case "Picking"
                ' "Picking" and "Picking Txn No" are different keys. A match needs the full
                ' string.
                Return My.Resources.String_COM_gv_Picking_Caption
            Case "Txn_DateTime"
                Return My.Resources.String_COM_Txn_DateTime_Caption
            Case "serial_no"
                Return My.Resources.String_COM_gv_serial_no_Caption
            Case "QtyBalance"
                Return My.Resources.String_COM_gv_QtyBalance_Caption
            Case "Qty"
                Return My.Resources.String_COM_gv_Qty_Caption
            Case "event_name"
                Return My.Resources.String_FrmAlertModule_gvAlertSum_event_name_Caption
            Case "Diff Qty"
                Return My.Resources.String_COM_gv_DiffQty_Caption
            Case "Total_Amount"
                Return My.Resources.String_COM_gv_Total_Amount_Caption
            Case "CreatedDateTime"
                Return My.Resources.String_COM_gv_CreatedDateTime_Caption
            Case "Reorder_Qty"
                ' "Reorder_Qty" and "Reorder" are separate keys with separate resources.
                Return My.Resources.String_COM_gv_Reorder_Qty_Caption
            Case "Lead_Time_Day"
                Return My.Resources.String_COM_gv_Lead_Time_Day_Caption
            Case "Dimension"
                ' "Dimension" and "ItemDimension" are distinct keys, each read from its own
                ' resource.
                Return My.Resources.String_COM_gv_Dimension_Caption
            ' "VoidUser" has no underscore while "Void_Date" below has one; each is matched only
            ' in the form written here.
            Case "VoidUser"
                Return My.Resources.String_COM_gv_Void_User_Caption
            Case "Void_Date"
                Return My.Resources.String_COM_gv_Void_Date_Caption
            Case "ratio"
                ' Only lowercase "ratio" matches, and it reads the resource whose name is
                ' capitalised as Ratio. "Ratio" from a caller is returned unchanged.
                Return My.Resources.String_COM_gv_Ratio_Caption
            Case "Alternate_Item_Description"
                Return My.Resources.String_COM_gv_Alternate_Item_Description_Caption
            Case "location_type"
                Return My.Resources.String_COM_gv_location_type_Caption
            Case "Average_Stock_Accuracy"
                ' "Average_Stock_Accuracy" and "Average_Hit_Item" are two separate underscore keys
                ' with no link between them.
                Return My.Resources.String_COM_gv_Average_Stock_Accuracy_Caption
            Case "Frequency"
                Return My.Resources.String_COM_gv_Frequency_Caption

            Case "Required Qty"
                Return My.Resources.String_COM_gv_Required_Qty_Text
            Case "Available Qty"
                Return My.Resources.String_COM_gv_Available_Qty_Text
            Case "Lock Qty"
                Return My.Resources.String_COM_gv_Lock_Qty_Text
            Case "Location Code"
                ' This is the first "Location Code" case, so that key returns
                ' gv_Location_Code_Text rather than LocationCode_Text.
                Return My.Resources.String_COM_gv_Location_Code_Text
            Case "UOM Code"
                Return My.Resources.String_COM_gv_UOM_Code_Text
            Case "UOM Description"
                Return My.Resources.String_COM_gv_UOM_Description_Text
            Case "Packing Code"
                ' "Packing Code" and "Packing Name" each read their own _Text resource. "Packing"
                ' alone matches the earlier case.
                Return My.Resources.String_COM_gv_Packing_Code_Text
            Case "Packing Name"
                Return My.Resources.String_COM_gv_Packing_Name_Text
            Case "Company Code"
                Return My.Resources.String_COM_gv_Company_Code_Caption
            Case "Company Name"
                Return My.Resources.String_COM_gv_Company_Name_Caption
            Case "Payment Term Code"
                Return My.Resources.String_COM_gv_Payment_Term_Code_Text
            Case "Payment Term Description"
                Return My.Resources.String_COM_gv_Payment_Term_Description_Text
            Case "Item Category Code"
                ' The item category and item group keys come in pairs of "Code" and "Name", each
                ' with its own resource. "Item Category Description" has no case.
                Return My.Resources.String_COM_gv_Item_Category_Code_Text
            Case "Item Category Name"
                Return My.Resources.String_COM_gv_Item_Category_Name_Text
            Case "Item Group Code"
                Return My.Resources.String_COM_gv_Item_Group_Code_Text
            Case "Item Group Name"
                Return My.Resources.String_COM_gv_Item_Group_Name_Text
            Case "Operation_Task_Code"
                Return My.Resources.String_COM_gv_Operation_Task_Code_Text
            Case "Operation_Task_Description"
                Return My.Resources.String_COM_gv_Operation_Task_Description_Text
            Case "line_total"
                ' "line_total", "discount" and "tax" are lowercase keys. Capitalised forms such as
                ' "Tax" are returned as passed.
                Return My.Resources.String_COM_gv_line_total_Caption
            Case "discount"
                Return My.Resources.String_COM_gv_discount_Caption
            Case "tax"
                Return My.Resources.String_COM_gv_tax_Caption
            Case "Total_Price"
                Return My.Resources.String_COM_gv_Total_Price_Text

            Case "delivered_qty"
                ' The resource read here is named after FrmSalesOrder, but any caller passing
                ' "delivered_qty" gets it.
                Return My.Resources.String_FrmSalesOrder_gv_delivered_qty_Caption
            Case "Picking Txn No"
                Return My.Resources.String_COM_gv_Picking_Txn_No_Text
            Case "Balance"
                Return My.Resources.String_COM_gv_Balance_Text
            Case "Purchase Price & Qty Info"
                ' Inside a VB string literal the ampersand is an ordinary character, so the key
                ' must include " & " with both spaces to match.
                Return My.Resources.String_FrmProductPrice_purchase_Text
            Case "Selling Price"
                Return My.Resources.String_FrmProductPrice_selling_Text
            Case "New Item"
                ' "New Item", "Modify Item", "Reuse Item" and "View Only" read resources named
                ' after FrmProduct. They are returned to any caller that passes these keys.
                Return My.Resources.String_FrmProduct_New_Item_Text
            Case "Modify Item"
                Return My.Resources.String_FrmProduct_Modify_Item_Text
            Case "Reuse Item"
                Return My.Resources.String_FrmProduct_Reuse_Item_Text
            Case "View Only"
                Return My.Resources.String_FrmProduct_viewonly_Text
            Case "Properties"
                Return My.Resources.String_FrmLocationMaintenance_MenuItem_Properties_Text
            Case "Add New Location From Right"
                ' "Add New Location From Right" and "Add New Location From Top" differ only in the
                ' last word. Each reads its own FrmLocationMaintenance resource.
                Return My.Resources.String_FrmLocationMaintenance_MenuItem_AddNewLocRight_Text
            Case "Add New Location From Top"
                Return My.Resources.String_FrmLocationMaintenance_MenuItem_AddNewLocTop_Text
            Case "Move Rack To"
                Return My.Resources.String_FrmLocationMaintenance_MenuItem_MoveRackTo_Text

            ' From here most keys are layout item and control names rather than visible captions.
            ' Where a name such as "LayoutControlItem10" or "LayoutControlItem7" is listed more
            ' than once with resources named for different forms, the earliest case decides the
            ' text for every form that passes that name.
            Case "Number of Pack Bin"
                ' The key is the spaced text "Number of Pack Bin", even though the resource it
                ' reads is named No_of_PackBin.
                Return My.Resources.String_FrmStorage_No_of_PackBin_Text
            Case "Location Code"
                Return My.Resources.String_COM_LocationCode_Text
            Case "Bill To"
                ' "Bill To" and "Billing Address" are separate keys. The first reads lycBillTo and
                ' the second reads a LayoutControlItem11 resource.
                Return My.Resources.String_COM_lycBillTo_Text
            Case "Billing Address"
                Return My.Resources.String_COM_LayoutControlItem11_CustFormText
            Case "Status"
                Return My.Resources.String_COM_lycStatus_Text
            Case "Ship To"
                Return My.Resources.String_COM_LayoutControlItem33_CustFormText
            Case "ic_no"
                Return My.Resources.String_COM_LayoutControlItem35_CustFormText
            Case "vehicle_no"
                Return My.Resources.String_COM_LayoutControlItem36_CustFormText
            Case "Parking No"
                ' "Parking No" returns the COM LayoutControlItem37 resource, while the key
                ' "LayoutControlItem37" further down returns a FrmStockRelease resource. The two
                ' keys can show different text.
                Return My.Resources.String_COM_LayoutControlItem37_CustFormText
            Case "Remark"
                ' This is the first "Remark" case, so capitalised "Remark" gets the COM
                ' LayoutControlItem38 resource. The key "LayoutControlItem38" reads a
                ' FrmStockRelease resource instead.
                Return My.Resources.String_COM_LayoutControlItem38_CustFormText
            Case "PO No"
                Return My.Resources.String_COM_LayoutControlItem39_CustFormText
            Case "Reference Document No"
                Return My.Resources.String_COM_LayoutControlItem40_CustFormText
            Case "Customer Email"
                Return My.Resources.String_COM_LayoutControlItem1_CustFormText
            Case "Sales Code"
                Return My.Resources.String_COM_LayoutControlItem2_CustFormText
            Case "Qty Total"
                ' "Qty Total" reads the COM LayoutControlItem4 resource, while the key
                ' "LayoutControlItem4" reads a FrmStorage resource. The same item number leads to
                ' different text depending on the key.
                Return My.Resources.String_COM_LayoutControlItem4_CustFormText
            Case "Amount Total"
                Return My.Resources.String_COM_LayoutControlItem5_CustFormText
            Case "Grand Total Quantity"
                ' This is the first "Grand Total Quantity" case, so that key reads the COM
                ' LayoutControlItem6 resource and not the FrmStkReserve one named later.
                Return My.Resources.String_COM_LayoutControlItem6_CustFormText
            Case "Currency"
                ' "Currency" and the key "LayoutControlItem7" further down both return
                ' String_COM_LayoutControlItem7_CustFormText. A change to that resource changes
                ' both captions.
                Return My.Resources.String_COM_LayoutControlItem7_CustFormText
            Case "Created User"
                Return My.Resources.String_COM_LayoutControlItem9_CustFormText
            ' "Date & time" here and "Date & Time" further down differ only in letter case, and
            ' each maps to its own resource.
            Case "Date & time"
                Return My.Resources.String_COM_LayoutControlItem12_CustFormText
            Case "User Name"
                Return My.Resources.String_COM_LayoutControlItem13_CustFormText
            Case "Currency Rate"
                ' "Currency Rate" and the key "LayoutControlItem24" both read
                ' String_COM_LayoutControlItem24_CustFormText, so they always show the same text.
                Return My.Resources.String_COM_LayoutControlItem24_CustFormText
            Case "Item Picture"
                Return My.Resources.String_COM_LayoutControlItem25_CustFormText
            Case "Type"
                Return My.Resources.String_COM_LayoutControlItem42_CustFormText
            Case "Attachment"
                Return My.Resources.String_COM_LayoutControlItem43_CustFormText
            Case "LayoutControlItem8"
                ' This is the first "LayoutControlItem8" case, so that key returns the
                ' FrmGenDOAndInvoice resource and not the COM one named later.
                Return My.Resources.String_FrmGenDOAndInvoice_LayoutControlItem8_Text
            Case "lycTelCountryCode"
                Return My.Resources.String_COM_lycTelCountryCode_Text
            Case "lblFax"
                Return My.Resources.String_COM_lblFax_Text
            Case "PO No"
                Return My.Resources.String_COM_PO_No_CustFormText
            Case "Sales in charge"
                Return My.Resources.String_COM_lycSalesInCharge_Text
            Case "Customer Info"
                Return My.Resources.String_COM_LayoutControlItem45_CustFormText
            Case "DO No"
                ' "DO No", "DO_No" and "our_do_no" are three separate keys. Only the spaced form
                ' with capitals matches here.
                Return My.Resources.String_COM_DO_No_CustFormText
            Case "Date & Time"
                ' "Date & Time" reads the DateTime1 resource. The key "DateTime2" is separate, and
                ' "DateTime1" itself has no case.
                Return My.Resources.String_COM_DateTime1_CustFormText
            Case "lblCurrency"
                Return My.Resources.String_COM_lblCurrency_Text
            Case "lblPaymentTerm"
                Return My.Resources.String_COM_lblPaymentTerm_Text
            Case "Memo1"
                Return My.Resources.String_COM_Memo1_CustFormText
            Case "Remark"
                Return My.Resources.String_COM_Remark_Text
            Case "lycNetAmount"
                Return My.Resources.String_COM_lycNetAmount_Text
            Case "lblItemCode"
                Return My.Resources.String_COM_lblItemCode_Text
            Case "lyLotNo"
                Return My.Resources.String_COM_lyLotNo_Text
            ' This key mixes spaces and underscores, and both are matched literally.
            Case "Stock Reserve_Customization_Form_Button"
                Return My.Resources.String_FrmStkReserve_Customization_Form_Button_CustFormText
            Case "chkAll"
                ' "chkAll" and "lyCheckAll" are different keys reading different resources.
                Return My.Resources.String_COM_chkAll_Text
            Case "lyTxnNo"
                Return My.Resources.String_COM_lyTxnNo_Text
            Case "Stock Reserve Details"
                Return My.Resources.String_FrmStkReserve_Stock_Reserve_Details_CustFormText
            Case "Grand Total Quantity"
                Return My.Resources.String_FrmStkReserve_Grand_Total_Quantity_CustFormText
            Case "Clear Button"
                ' The FrmStkReserve button keys all end in " Button" with a space. Dropping that
                ' word, for example "Clear", finds no case.
                Return My.Resources.String_FrmStkReserve_Clear_Button_CustFormText
            Case "Filter Button"
                Return My.Resources.String_FrmStkReserve_Filter_Button_CustFormText
            Case "Print List Button"
                Return My.Resources.String_FrmStkReserve_Print_List_Button_CustFormText
            Case "LayoutControlItem24"
                Return My.Resources.String_COM_LayoutControlItem24_CustFormText
            Case "History Button"
                Return My.Resources.String_FrmStkReserve_History_Button_CustFormText
            Case "Reserve Button"
                Return My.Resources.String_FrmStkReserve_Reserve_Button_CustFormText
            Case "Close Button"
                Return My.Resources.String_FrmStkReserve_Close_Button_CustFormText
            Case "Search Info"
                Return My.Resources.String_FrmRetrieve_LayoutControlGroupSearchInfo_Text
            Case "LayoutControlItem14"
                ' These are the first "LayoutControlItem14" and "LayoutControlItem10" cases, so
                ' those keys return the COM resources and not the form-named ones listed later.
                Return My.Resources.String_COM_LayoutControlItem14_CustFormText
            Case "LayoutControlItem10"
                Return My.Resources.String_COM_LayoutControlItem10_CustFormText
            Case "MultipleScanStock"
                Return My.Resources.String_FrmRetrieve_MultipleScanStock_CustFormText
            Case "EmptySpaceItem6"
                Return My.Resources.String_FrmRetrieve_EmptySpaceItem6_Text
            Case "LayoutControlItem15"
                Return My.Resources.String_COM_LayoutControlItem15_CustFormText
            Case "LayoutControlItem7"
                Return My.Resources.String_COM_LayoutControlItem7_CustFormText
            Case "LayoutControlItem1"
                ' This is the first "LayoutControlItem1" case, so that key returns the FrmRetrieve
                ' resource rather than the FrmStorage one named later.
                Return My.Resources.String_FrmRetrieve_LayoutControlItem1_CustFormText
            Case "LayoutControlItem5"
                ' This is the first "LayoutControlItem5" case, and it reads the same COM resource
                ' as "Amount Total", so the two keys share one text.
                Return My.Resources.String_COM_LayoutControlItem5_CustFormText
            Case "XtraTabPageMain"
                Return My.Resources.String_COM_XtraTabPageMain_Text
            Case "LayoutControlItem10"
                Return My.Resources.String_FrmStorage_LayoutControlItem10_Text
            Case "Pack"
                Return My.Resources.String_COM_Pack_Text
            Case "LayoutControlItem8"
                Return My.Resources.String_COM_LayoutControlItem8_CustFormText
            Case "LayoutControlItem12"
                ' This is the first "LayoutControlItem12" case, so that key reads the FrmStorage
                ' resource and not the FrmGeneralEditor one named later.
                Return My.Resources.String_FrmStorage_LayoutControlItem12_CustFormText
            Case "LayoutControlGroupFloorMap"
                Return My.Resources.String_FrmStorage_LayoutControlGroupFloorMap_Text
            Case "LayoutControlGroup2"
                Return My.Resources.String_FrmStorage_LayoutControlGroup2_Text
            Case "LayoutControlItem5"
                Return My.Resources.String_FrmStorage_LayoutControlItem5_CustFormText
            Case "LayoutControlItem4"
                Return My.Resources.String_FrmStorage_LayoutControlItem4_CustFormText
            Case "LayoutControlItem2"
                ' The key "LayoutControlItem2" reads a FrmStorage resource, while "Sales Code"
                ' reads the COM LayoutControlItem2 resource. Same item number, different text.
                Return My.Resources.String_FrmStorage_LayoutControlItem2_CustFormText
            Case "LayoutControlItem3"
                Return My.Resources.String_FrmStorage_LayoutControlItem3_CustFormText
            Case "LayoutControlItem1"
                Return My.Resources.String_FrmStorage_LayoutControlItem1_CustFormText
            Case "GeneralEditor"
                Return My.Resources.String_FrmGeneralEditor_grpBox_Text
            Case "lblCode"
                ' "lblCode" and "lbldesc" keep their own letter case. "lblDesc" with a capital D
                ' is returned unchanged.
                Return My.Resources.String_FrmGeneralEditor_lblCode_Text
            Case "lbldesc"
                Return My.Resources.String_FrmGeneralEditor_lbldesc_Text
            Case "LayoutControlItem12"
                Return My.Resources.String_FrmGeneralEditor_LayoutControlItem12_CustFormText
            Case "LayoutControlItem45"
                ' This is the first "LayoutControlItem45" case. It reads a FrmStockRelease
                ' resource, while "Customer Info" reads the COM LayoutControlItem45 one.
                Return My.Resources.String_FrmStockRelease_LayoutControlItem45_Text
            Case "lycmdAdvFilter"
                Return My.Resources.String_FrmStockRelease_lycmdAdvFilter_CustFormText
            Case "lycmdFindIt"
                Return My.Resources.String_FrmStockRelease_lycmdFindIt_CustFormText
            Case "lyStkReleaseDetails"
                Return My.Resources.String_FrmStockRelease_lyStkReleaseDetails_CustFormText
            Case "lyCheckAll"
                Return My.Resources.String_FrmStockRelease_lyCheckAll_CustFormText
            Case "lyClear"
                Return My.Resources.String_FrmStockRelease_lyClear_CustFormText
            Case "lyHistory"
                Return My.Resources.String_FrmStockRelease_lyHistory_CustFormText
            Case "lyRelease"
                Return My.Resources.String_FrmStockRelease_lyRelease_CustFormText
                ' 03-03-2011
            Case "lyPickRelease"
                ' "lyRelease" and "lyPickRelease" are separate keys with separate FrmStockRelease
                ' resources.
                Return My.Resources.String_FrmStockRelease_lyPickRelease_CustFormText
            Case "lyPrintList"
                Return My.Resources.String_FrmStockRelease_lyPrintList_CustFormText
            Case "lyClose"
                Return My.Resources.String_FrmStockRelease_lyClose_CustFormText
            Case "LayoutControlItem14"
                Return My.Resources.String_FrmPickingList_LayoutControlItem14_Text
            Case "LabelControl1"
                Return My.Resources.String_FrmPickingList_LabelControl1_Text
            Case "To"
                Return My.Resources.String_COM_To_CustFormText
            Case "LayoutControlItem20"
                Return My.Resources.String_COM_LayoutControlItem20_CustFormText
            Case "lycSONo"
                Return My.Resources.String_COM_lycSONo_Text
            Case "LayoutControlItem40"
                ' The key "LayoutControlItem40" reads a FrmPickingList resource, while "Reference
                ' Document No" reads the COM LayoutControlItem40 resource.
                Return My.Resources.String_FrmPickingList_LayoutControlItem40_Text
            Case "TextBox1"
                ' "TextBox1" to "TextBox8" each have their own COM resource. "TextBox9" or any
                ' higher number falls through to Case Else.
                Return My.Resources.String_COM_TextBox1_CustFormText
            Case "LayoutControlItem19"
                Return My.Resources.String_COM_LayoutControlItem19_CustFormText
            Case "TextBox2"
                Return My.Resources.String_COM_TextBox2_CustFormText
            Case "TextBox3"
                Return My.Resources.String_COM_TextBox3_CustFormText
            Case "TextBox4"
                Return My.Resources.String_COM_TextBox4_CustFormText
            Case "TextBox5"
                Return My.Resources.String_COM_TextBox5_CustFormText
            Case "TextBox6"
                Return My.Resources.String_COM_TextBox6_CustFormText
            Case "TextBox7"
                Return My.Resources.String_COM_TextBox7_CustFormText
            Case "TextBox8"
                Return My.Resources.String_COM_TextBox8_CustFormText
            Case "CheckBox1"
                Return My.Resources.String_COM_CheckBox1_CustFormText
            Case "CheckBox2"
                Return My.Resources.String_COM_CheckBox2_CustFormText
            Case "SpinEdit1"
                Return My.Resources.String_COM_SpinEdit1_CustFormText
            Case "SpinEdit2"
                Return My.Resources.String_COM_SpinEdit2_CustFormText
            Case "DateTime2"
                Return My.Resources.String_COM_DateTime2_CustFormText
            Case "LayoutControlItem21"
                Return My.Resources.String_COM_LayoutControlItem21_CustFormText
            Case "lycShipAddress"
                Return My.Resources.String_COM_lycShipAddress_Text
            Case "LayoutControlGroup5"
                Return My.Resources.String_FrmGenDOAndInvoice_LayoutControlGroup5_Text
            Case "lycShippingCost"
                Return My.Resources.String_FrmGenDOAndInvoice_lycShippingCost_Text
            Case "LayoutControlGroup1"
                Return My.Resources.String_COM_LayoutControlGroup1_CustFormText
            Case "LayoutControlGroup7"
                Return My.Resources.String_COM_LayoutControlGroup7_CustFormText
            Case "Sales Order"
                Return My.Resources.String_FrmSalesOrder_Sales_Order_CustFormText
            Case "LayoutControlItem28"
                Return My.Resources.String_COM_LayoutControlItem28_CustFormText
            Case "LayoutControlItem47"
                Return My.Resources.String_COM_LayoutControlItem47_CustFormText
            Case "DeductAmount1"
                ' "DeductAmount1", "Deduct Amount2" and "lycDeductAmount2" are three separate
                ' keys, each read from its own resource.
                Return My.Resources.String_FrmSalesOrder_DeductAmount1_CustFormText
            Case "CheckBox2"
                Return My.Resources.String_COM_CheckBox2_CustFormText
            Case "lycAddAmount1"
                Return My.Resources.String_COM_lycAddAmount1_Text
            Case "lycAddAmount2"
                Return My.Resources.String_COM_lycAddAmount2_Text
            Case "lycDeductAmount2"
                Return My.Resources.String_COM_lycDeductAmount2_Text
            Case "lycDepositAmount"
                Return My.Resources.String_COM_lycDepositAmount_Text
            Case "LayoutControlGroup3"
                Return My.Resources.String_COM_LayoutControlGroup3_CustFormText
            Case "lcItemPicture"
                Return My.Resources.String_FrmRetrieve_lcItemPicture_CustFormText
            Case "lblitemCategory"
                ' The key has a lowercase i in "item". "lblItemCategory" finds no case and is
                ' returned as passed.
                Return My.Resources.String_FrmProduct_lblitemCategory_Text

            ' "Serial_No", "Our_PO_No", "Our_DO_No" and the other capitalised keys in this group
            ' are distinct from the lowercase forms such as "serial_no" and "our_po_no" above, and
            ' they map to different resources.
            Case "Order_No"
                Return My.Resources.String_COM_Order_No_CustFormText
            Case "Item_Group"
                ' "Item_Group", "ItemGroup" and "Item Group Code" are three distinct keys.
                ' Underscores, spaces and joined words all change the match.
                Return My.Resources.String_COM_Item_Group_CustFormText
            Case "Item_Spec"
                Return My.Resources.String_COM_Item_Spec_CustFormText
            Case "Our_DO_No"
                Return My.Resources.String_COM_Our_DO_No_CustFormText
            Case "Our_Invoice_No"
                Return My.Resources.String_COM_Our_Invoice_No_CustFormText
            Case "Our_PO_No"
                Return My.Resources.String_COM_Our_PO_No_CustFormText
            Case "Serial_No"
                Return My.Resources.String_COM_Serial_No_CustFormText
            Case "Customer_ID"
                Return My.Resources.String_COM_Customer_ID_CustFormText
            Case "Supplier_DO_No"
                ' "Supplier_DO_No" and "Supplier_Invoice_No" are separate from "v_do_no" and
                ' "v_invoice_no" above, and each reads its own resource.
                Return My.Resources.String_COM_Supplier_DO_No_CustFormText
            Case "Supplier_Invoice_No"
                Return My.Resources.String_COM_Supplier_Invoice_No_CustFormText
            Case "lygc"
                Return My.Resources.String_FrmStkReserve_lygc_CustFormText
            Case "LayoutControlItem15"
                Return My.Resources.String_FrmStorage_LayoutControlItem15_CustFormText
            Case "LayoutControlItem6"
                ' The key "LayoutControlItem6" reads a FrmStorage resource, while "Grand Total
                ' Quantity" reads the COM LayoutControlItem6 one.
                Return My.Resources.String_FrmStorage_LayoutControlItem6_CustFormText
            Case "LayoutControlItem7"
                Return My.Resources.String_FrmStorage_LayoutControlItem7_CustFormText
            Case "LayoutControlItemNewLocationMap"
                Return My.Resources.String_FrmStorage_LayoutControlItemNewLocationMap_CustFormText
            Case "cmdAccept2"
                ' "cmdAccept2" and "cmdCancel2" match only with the trailing digit. "cmdAccept" is
                ' returned unchanged.
                Return My.Resources.String_COM_cmdAccept2_Text
            Case "cmdCancel2"
                Return My.Resources.String_COM_cmdCancel2_Text
            Case "LayoutControlItem7"
                Return My.Resources.String_FrmStorageAddInfoSetupScreen_layoutControlItem7_CustFormText
            Case "LayoutControlItem45"
                Return My.Resources.String_FrmStockRelease_LayoutControlItem45_Text
            Case "LayoutControlItem30"
                Return My.Resources.String_COM_LayoutControlItem30_CustFormText
            Case "LayoutControlItem29"
                Return My.Resources.String_COM_LayoutControlItem29_CustFormText
            Case "LayoutControlItem37"
                Return My.Resources.String_FrmStockRelease_LayoutControlItem37_CustFormText
            Case "LayoutControlItem38"
                Return My.Resources.String_FrmStockRelease_LayoutControlItem38_CustFormText
            Case "LayoutControlItem42"
                Return My.Resources.String_FrmStockRelease_LayoutControlItem42_CustFormText
            Case "lycBatchNo"
                ' "lycBatchNo" and "batch_no" are different keys with different resources.
                Return My.Resources.String_FrmStockRelease_lycBatchNo_CustFormText
            Case "lyChkBox1"
                Return My.Resources.String_FrmStockRelease_lyChkBox1_CustFormText
            Case "Item_EPC"
                Return My.Resources.String_FrmStockRelease_Item_EPC_CustFormText
            Case "lyChkBox2"
                Return My.Resources.String_FrmStockRelease_lyChkBox2_CustFormText
            Case "lyctlFilter"
                ' "lyctlFilter" and "lyctlRemark" are the last listed keys. Anything else not
                ' matched above falls to Case Else.
                Return My.Resources.String_FrmStockRelease_lyctlFilter_CustFormText
            Case "lyctlRemark"
                Return My.Resources.String_FrmStockRelease_lyctlRemark_CustFormText
            ' Any key without a case is shown exactly as passed, so a missing case shows the
            ' English key instead of failing. Near misses fall here too: "reserve_col1" (only
            ' "Reserve_Col1" is listed) and "out_reserve_col10" (the out_reserve keys stop at 9)
            ' both come back unchanged.
            Case Else
                ' The caller's own argument is returned. Under a setting other than "en" the
                ' result is therefore either a resource string or exactly the key that was passed
                ' in.
                Return word
        End Select
    End Function

End Class

Option Strict On
Option Explicit On

Imports System

Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  Looks up a localized string similar to Please enter delivery date!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_DELIVERY_DATE() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_DELIVERY_DATE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter delivery qty!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_DELIVERY_QTY() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_DELIVERY_QTY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter driver name!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_DRIVER_NAME() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_DRIVER_NAME", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter item code!.
        '''</summary>
        Friend ReadOnly Property msg_ENTER_ITEM_CODE() As String
            Get
                Return ResourceManager.GetString("msg_ENTER_ITEM_CODE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter item text code #1 ( This is extra product code)!.
        '''</summary>
        Friend ReadOnly Property msg_ENTER_ITEM_CODE1() As String
            Get
                Return ResourceManager.GetString("msg_ENTER_ITEM_CODE1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter printer port number!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_PORT_NO() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_PORT_NO", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter required qty!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_REQUIRED_QTY() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_REQUIRED_QTY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Duplicate customized report document type, please use another name !.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_RPT_NAME_DUPLICATE_NAME() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_RPT_NAME_DUPLICATE_NAME", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter document type!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_RPT_NAME_ENTER_DOC_NAME() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_RPT_NAME_ENTER_DOC_NAME", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter ship address!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_SHIP_ADDRESS() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_SHIP_ADDRESS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter ship to customer!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_SHIP_CUSTOMER() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_SHIP_CUSTOMER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter unit price!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_UNIT_PRICE() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_UNIT_PRICE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Please enter vehicle number!.
        '''</summary>
        Friend ReadOnly Property Msg_ENTER_VEHICLE_NO() As String
            Get
                Return ResourceManager.GetString("Msg_ENTER_VEHICLE_NO", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error code:.
        '''</summary>
        Friend ReadOnly Property Msg_Error_Code() As String
            Get
                Return ResourceManager.GetString("Msg_Error_Code", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error during loading printing DLL, system cannot find it!.
        '''</summary>
        Friend ReadOnly Property Msg_Error_Printing_DLL_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString("Msg_Error_Printing_DLL_NOT_FOUND", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Error while getting layout, only XML layout is allowed in this function!.
        '''</summary>
        Friend ReadOnly Property Msg_EXCEP_Only_Allow_XML_LAYOUT() As String
            Get
                Return ResourceManager.GetString("Msg_EXCEP_Only_Allow_XML_LAYOUT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Access denied. Please make sure your account has read/write access to the drive/folder.
        '''</summary>
        Friend ReadOnly Property Msg_exception_UnauthorizedAccessException() As String
            Get
                Return ResourceManager.GetString("Msg_exception_UnauthorizedAccessException", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Are you sure want to exit?.
        '''</summary>
        Friend ReadOnly Property Msg_EXIT_CONFIRM() As String
            Get
                Return ResourceManager.GetString("Msg_EXIT_CONFIRM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Failed to create sequence.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_CREATE_SEQ_FAILED() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_CREATE_SEQ_FAILED", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Code cannot be empty..
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_EDITOR_CODE_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_EDITOR_CODE_CANNOT_EMPTY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Description cannot be empty..
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_EDITOR_DESC_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_EDITOR_DESC_CANNOT_EMPTY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Duplicate code entered, please use another code.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_EDITOR_DUPLICATE_CODE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_EDITOR_DUPLICATE_CODE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Duplicate description entered, please use another description.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_EDITOR_DUPLICATE_DESC() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_EDITOR_DUPLICATE_DESC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Are you sure to exit program?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_EXIT_PROGRAM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_EXIT_PROGRAM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to There are problem with IO file!.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_IO_EXCEPTION() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_IO_EXCEPTION", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Failed to save layout. Please check if any duplicated column used.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_UNABLE_SAVE_LAYOUT() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_UNABLE_SAVE_LAYOUT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of customer maintenance is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_CUST_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_CUST_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of customer maintenance is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_CUST_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_CUST_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Fail to remove the following locations:.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_FAIL_REMOVE_LOC() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_FAIL_REMOVE_LOC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item maintenance is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEM_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEM_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Those &apos;item&apos; transaction currently doing in &apos;Keep in view (KIV) List&apos;  function. If you save the transaction after this process, the new item will be override to the original item. Do you want to confirm the voiding of item?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEM_MAINT_KIV() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEM_MAINT_KIV", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item maintenance is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEM_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEM_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item category is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEMCATE_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEMCATE_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item category is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEMCATE_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEMCATE_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item group is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEMGROUP_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEMGROUP_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item group is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ITEMGROUP_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ITEMGROUP_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding company is not allowed since all company will be voided.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_COMPANY() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_COMPANY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding customer is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_CUSTOMER() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_CUSTOMER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding item is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_ITEM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_ITEM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding payment term is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_PAYMENT_TERM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_PAYMENT_TERM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding supplier is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_SUPPLIER() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_SUPPLIER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding UOM is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_UOM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_NOT_ALLOW_VOID_UOM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of operation/task is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_OPERATIONTASK_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_OPERATIONTASK_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of operation/task is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_OPERATIONTASK_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_OPERATIONTASK_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of organization setting is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ORGAN_SETTING_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ORGAN_SETTING_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of organization setting is not allowed since after voiding, the default setting cannot found.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_ORGAN_SETTING_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_ORGAN_SETTING_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of packing is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_PACK_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_PACK_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of packing is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_PACK_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_PACK_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of term is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_PAYTERM_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_PAYTERM_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of term is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_PAYTERM_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_PAYTERM_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to The first active company cannot be voided.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_REMOVE_LAST_COMPANY() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_REMOVE_LAST_COMPANY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of supplier is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_SUPP_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_SUPP_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of supplier is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_SUPP_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_SUPP_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of UOM is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_UOM_MAINT_ACTIVE() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_UOM_MAINT_ACTIVE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of UOM is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_UOM_MAINT_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_UOM_MAINT_VOID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of company is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_COMPANY() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_COMPANY", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of cost center is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_COST_CENTER() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_COST_CENTER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding customer is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_CUSTOMER() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_CUSTOMER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding item is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_ITEM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_ITEM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding item category is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_ITEM_CAT() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_ITEM_CAT", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding item fixed location is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_ITEM_FIXED_LOC() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_ITEM_FIXED_LOC", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of item group is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_ITEM_GROUP() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_ITEM_GROUP", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of packing is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_PACKING() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_PACKING", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding payment term is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_PAYMENT_TERM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_PAYMENT_TERM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding shipping method is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_SHIP_METHOD() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_SHIP_METHOD", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding shipping term is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_SHIP_TERM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_SHIP_TERM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding supplier is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_SUPPLIER() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_SUPPLIER", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding tax is allowed even it is being &apos;editing&apos; by other user in the entity maintenance. Do you want to continue?.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_TAX_part1() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_TAX_part1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of tax is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_TAX_part2() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_TAX_part2", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of task/operation is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_TXN_TASK() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_TXN_TASK", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Voiding of UOM is not allowed.
        '''</summary>
        Friend ReadOnly Property Msg_GENERAL_VIEWER_VOID_UOM() As String
            Get
                Return ResourceManager.GetString("Msg_GENERAL_VIEWER_VOID_UOM", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to You cannot edit the Area in grid..
        '''</summary>
        Friend ReadOnly Property Msg_GRID_CANNOT_EDIT_AREA_IN_GRID() As String
            Get
                Return ResourceManager.GetString("Msg_GRID_CANNOT_EDIT_AREA_IN_GRID", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to All zero balance {0} will be added to transaction list..
        '''</summary>
        Friend ReadOnly Property Msg_IN_ADD_TO_TXN_TASK_LIST() As String
            Get
                Return ResourceManager.GetString("Msg_IN_ADD_TO_TXN_TASK_LIST", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to All {0} [{1}] will be added to transaction list..
        '''</summary>
        Friend ReadOnly Property Msg_IN_ADDTOITEMLIST() As String
            Get
                Return ResourceManager.GetString("Msg_IN_ADDTOITEMLIST", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to All {0} will be added to transaction list..
        '''</summary>
        Friend ReadOnly Property Msg_IN_ADDTOITEMUOMLIST() As String
            Get
                Return ResourceManager.GetString("Msg_IN_ADDTOITEMUOMLIST", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Transaction reason &apos;Adjustment (Incompulsory Check Point)&apos; is only allowed in module level.
        ''' We will convert the reason to &apos;Adjustment&apos;..
        '''</summary>
        Friend ReadOnly Property Msg_IN_ALLOWED_COMPULSARY_PASS() As String
            Get
                Return ResourceManager.GetString("Msg_IN_ALLOWED_COMPULSARY_PASS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Balance store area{0} {1} is overflow!.
        '''</summary>
        Friend ReadOnly Property Msg_IN_BALANCED_STORE_AT_OVERFLOW() As String
            Get
                Return ResourceManager.GetString("Msg_IN_BALANCED_STORE_AT_OVERFLOW", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_PICK_SO_ALREADY_BEEN_LOCKED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(455984), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_SO_QTY_OVER_P1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456050), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_SO_QTY_OVER_P2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456100), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_SO_QTY_OVER_P3() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456150), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_SO_QTY_OVER_P4() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456200), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_UPDATE_QTY_STATUS_FAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456250), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PRINT_OPTIONS_ERROR_PICKPRINT01() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456316), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PRODUCT_LARGE_VALUE_SHELF_LIFE_SUGGEST_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456390), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RETRIEVE_COMPULSORY_FIELD_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456490), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RETRIEVE_NO_AUTHOR_ACCESS_CONTACT_ADMIN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456564), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RETRIEVE_NO_DEFAULT_OUT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_FAIL_UPDATE_SHARED_OPTION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456712), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_LAYOUT_NOT_SAVED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456796), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_LAYOUT_UPDATED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456862), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_NEW_LAYOUT_CREATED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456924), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_NO_RECORD() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(456994), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_REMOVE_REPORT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457046), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_REPORT_REMOVE_FAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457106), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_REPORT_REMOVE_SUCCESSFULL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457176), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_SAVE_FAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457260), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_SUCCESS_UPDATE_SHARED_OPTION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457312), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_UNABLE_TO_SAVE_LAYOUT_INTO_DB() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457402), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_DESIGN_UPDATE_FAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457494), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_RPT_LIMITED_EDIT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457550), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_RPT_NO_CUSTOMRPT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457594), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SAVE_DATA_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457638), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SAVE_DATA_SUCCESS() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457682), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SAVE_DIALOG_TITLE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_COMPANY_INVALID_COMPANY_ID() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457774), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_CURRENCY_Invalid_Date_Range() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457846), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_CURRENCY_TO_DATE_GT_FROM_DATE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457920), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_DEFAULT_OP_TASK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(457998), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_CHANGES_AFFECT_AFTER_SAVE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458048), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_DELETE_CHANGES_AFFECT_AFTER_SAVE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458130), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_DUPLICATE_GROUP_NAME() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458226), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_NO_HIGHLIGHT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458298), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_PRIV_NOT_SELECT_P1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458354), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_PRIV_NOT_SELECT_P2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458422), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_SELECT_GROUP_TO_ADD() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458490), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_GROUP_SELECT_GROUP_TO_REMOVE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458560), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_CANNOT_PROCEED_WITHOUT_ITEMCODE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458636), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_ITEM_NOT_SAVED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_NOT_ALLOW_VALUE_0() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458786), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_ONLY_ALLOW_VALUE_1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458850), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_ONLY_ONE_DEFAULT_UOM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458916), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_SHELF_LIFE_CHANGED_AFFECT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(458986), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_ITEM_VALUE1_NOTFOUND() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_001() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459126), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_002() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459160), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_003() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459194), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_004() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459228), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_LOCATION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_REMOVE_TAB_NORMAL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459306), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_REMOVE_TAB_WITH_BOX() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459368), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_STIL_IN_USE_LIST_P1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459434), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_STIL_IN_USE_LIST_P2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459500), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_STIL_IN_USE_LIST_P3() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459566), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOC_TAB_NAME_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459632), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_CANNOT_REMOVE_LOC() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459702), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_COL_MUST_POSITIVE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459774), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_LEVEL_MUST_POSITIVE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459846), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_LOCATION_STILL_USE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459922), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_MODIFY_AFFECT_IN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(459996), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_MUST_HAVE_LOC_BEFORE_ASSGIN_FIX() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_ONLY_OVERFLOW_INTEGER() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460166), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_CHANGED_ON_UNUSE_LOC() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460246), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_DUPLICATE_RACK_NAME() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460334), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_EXCEED_LIMIT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460420), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_EXCEED_LIMIT1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460492), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_EXCEED_LIMIT2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460566), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_MUST_KEY_KEYWORD() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460640), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_MUST_KEY_LOC_CODE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460720), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_NOT_ALLOW_ITEM_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460802), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_PROCEED_REMOVE_FIX_ITEM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460890), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_RACK_NAME_NOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(460984), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_PROP_REMOVE_UNDEFINED_RACK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(461070), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_LOCATION_SAME_LOC_EXIST() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(461160), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

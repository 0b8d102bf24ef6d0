Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_SET_LOCATION_UPDATE_LOC() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461226), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SUPPLIER_CODE_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461284), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SUPPLIER_DUPLICATE_CODE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461356), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_DUPLICATE_COPY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461422), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_INVALID_IN_OPE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461484), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_INVALID_OUT_OPE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461546), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_NO_LANGUAGE_SEL() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461610), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_CONF() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461674), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_FAILED_AT_SYS_SET() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_ITEM_LOC_RANK_FAIL() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461808), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_ITEM_RANK_FAIL() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461890), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_LOC_RANK_FAIL() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(461964), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_MSG1() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462036), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_SYSTEM_RESET_OK() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462090), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_CHANGES_AFFECT_AFTER_SAVE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462140), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_DELETE_CHANGES_AFFECT_AFTER_SAVE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462220), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_DUPLICATE_USER_ID() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462314), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_ENTER_CURR_PASS_TO_CONTINUE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462378), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_INVALID_CURRENT_PASS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462462), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_MUST_CHANGE_PASS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462532), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_MUST_HAVE_FIRST_TIME() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462594), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_NEW_PASS_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462664), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_NOT_ALLOW_CHANGE_ADMIN() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462736), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_PASS_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462810), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_PASS_CHANGES_AFFECT_AFTER_SAVE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462874), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_PASS_LENGTH_NOT_OK() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(462964), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_REALNAME_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463030), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_RETYPE_PASS_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463102), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_RETYPE_PASS_CURR_NOT_MATCH() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463180), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_SELECT_USER_TO_ADD() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_SELECT_USER_TO_REMOVE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463328), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SET_USER_USER_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463400), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_BROWSE_FOR_MORE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463464), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_FAIL_CONN_TO_SERVER() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463518), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_FAILED_INSTANCES_NOT_MATCH() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463580), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_FAILED_NO_INSTANCES() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463656), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_FAILED_NO_MS_SQL_SERVER() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463718), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_NO_DB_SERVER_INFO() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463788), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_NO_REMOTE_DB_SERVER() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463846), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUP_ONLY_CAN_CHOOSE_ONE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463908), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SETUPIN_REMOVE_FIELD_GOT_VALUE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(463970), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ADD_EXIST_ITEM() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464042), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ADD_ITEM_CODE_BLANK() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464088), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CAL_LINE_TOTAL_FAILED() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464144), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CAL_NET_AMOUNT_FAILED() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464204), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CAL_TOTAL_PRICE_FAILED() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464264), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CLOSE_SO_FAILED() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464326), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CLOSE_SO_SUCCESS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464374), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CONFIRM_FAILD() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464424), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_CONFIRM_SUCCESS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464468), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_DATE_TOO_EARLY() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464516), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ENTER_ORDER_NO() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464562), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ENTER_ORDER_NO1() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464608), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_ENTER_PAYMENT_TERM() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464656), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_FORCE_TO_CLOSED_TXN() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464710), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_GET_DETAILS_TABLE_ERROR() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464766), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_GET_MASTER_TABLE_ERROR() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464830), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_GET_ORDER_NO_FAILED() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464892), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SO_INVALID_SO_NO() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464948), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_SPLASHSCREEN_UAUTHORIZED_ACCESS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(464992), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_STOCK_EDIT_TXN_OUTDATE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_stock_lock_ask_to_transfer_available_stock() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465122), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_STOCK_TRANSFER_PARTIAL_TRANSFER() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465218), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_STORAGE_LBL_NAME_CNT_BLANK() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465292), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_STORAGE_LBL_NAME_MUST_UNIQUE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465356), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_STORAGE_NO_DEFAULT_IN() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465424), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_ACCESS_DENIED() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465478), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_Alert() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465528), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_CAUTION() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465562), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_CFM() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465600), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_Critical() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465630), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_DATA_VALIDATION() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465670), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_DEL_EVENTS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465724), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_DUPLICATE_VALUE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465768), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_ERR() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465822), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_ERR1() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465852), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_EXIT_ACTIVATION() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465884), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_INCOMPLETE_SETTINGS() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(465938), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_INFO() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(466000), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_LOGIN_PASSWORD_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451488), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_PURC_ACTIVATE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451554), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_PURCHASE_ACTIVATE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451604), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_RENEW() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451662), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_RENEW_ACTIVATE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451696), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_RENEW1() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451748), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_RENEW2() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451784), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_SELECT_COM_PROFILE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451820), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_SETUP_FIRST_TIME() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451880), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_SUBSCRIPT_EXPIRE_ON() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451936), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_SUBSCRIPT_ON() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(451998), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_TIME() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452046), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_TRIAL() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452078), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_TRIAL_EXPIRE1() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452112), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_TRIAL_EXPIRE2() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452162), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_TRIAL_EXPIRE3() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452212), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_TRIAL_SINCE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_UPDATE_PRODUCT_ID_FAILED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452308), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_USER_ID_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452380), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_WELCOME() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452444), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_APP_BLOCKED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452482), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_GUEST_ACC_NOT_ALLOWED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452526), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_LOGIN_FIRST_TIME_PART1() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452590), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_LOGIN_FIRST_TIME_PART2() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452656), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_LOGIN_FIRST_TIME_PART3() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452722), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_MULTIPLE_INST_FORBIDDEN() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452788), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_PROCESS_RUNNING() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452856), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_MAIN_UPDATE_REMINDER_COUNT_FAIL() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452908), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_not_allow_to_be_empty() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(452982), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ONLINE_ACT_NOT_AVAI() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453036), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OPEN_DIALOG_TITLE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453086), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P1() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453132), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P1_LIFO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453206), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P2() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453290), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_BLOCK_IF_NOT_FOLLOW_RULE_P2_LIFO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453364), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_CANNOT_SEARCH_NO_ITEM() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453448), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_DUP_SERIAL_PICK() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453510), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_AT_INV() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453560), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_AT_INV_DETAIL() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453616), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_AT_ITEM_LIMIT() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453686), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_AT_MOVEMENT() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453756), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_AT_RC() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453822), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_AT_STOCK() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453876), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_NO_INFO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453936), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_NO_SERIAL() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(453994), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_FAIL_SERIAL_NO_EXIST() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454056), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_INSERT_OK() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454130), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_NO_STOCK_CONFIRM() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454168), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_NO_STOCK_OUT() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454220), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_NOT_FOLLOW_RULE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454264), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_NOT_FOLLOW_RULE_FIFO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454314), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_NOT_FOLLOW_RULE_LIFO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454374), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_NOT_FOLLOW_RULE_LIFO_P2() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454434), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_REQUIRED_QTY_MUST_LESS_AVAI_QTY() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454500), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_REQUIRED_QTY_MUST_POSITIVE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454582), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_SEARCH_RETURN_MSG_01() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_SEARCH_RETURN_MSG_02() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454714), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_OUT_SEARCH_RETURN_MSG_03() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454774), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_APPLY_DRIVER_INFO_TO_ALL() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454834), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_CANNOT_EDIT_DATA() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454904), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_CONTINUE_GEN_PICK_LIST() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(454958), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_DUPLICATE_STOCK() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455024), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_ENTER_DELIVERY_DATE_FROM() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455076), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_ENTER_DELIVERY_DATE_TO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455146), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_ENTER_POSITIVE_VALUE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455212), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_ENTER_TXN_NO() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455274), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_GEN_DO_FAILED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455320), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_GEN_INV_NO_FAILED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455368), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_GEN_LIST() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455424), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_GET_CONVERT_UOM_RATIO_FAILED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455462), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_GET_PICK_NO_FAIELD() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455540), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_GET_PICKING_INFO_FAILED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455598), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_INVALID_DATE_RANGE() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455666), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_LOCK_STOCK_FAILED() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455724), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_NO_PROC_STOCK() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455780), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_NOT_ALLOW_TO_VOID_TXN() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455828), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_QTY_NOT_MATCH() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455892), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_PICK_SELECT_ITEM() As String
            Get
                Return ResourceManager.GetString(Global.Chronos.EStockCard.Protection.StringDecoder.Decode(455940), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

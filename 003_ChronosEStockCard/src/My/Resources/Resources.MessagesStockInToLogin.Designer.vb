Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_IN_CHECK_CUSTOM_SERIAL_FAILED_BY_CAT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447090), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_EXPIRY_DATE_MUST_GREATER_THAN_MANU_DATE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447174), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_INV() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_INV_DETAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447324), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_ITEM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447392), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_ITEM_HR() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447448), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_ITEM_LIMIT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447510), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_LOC_HR() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447578), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_MOVEMENT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447638), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_STOCK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447702), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_FAIL_AT_STORAGE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447760), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_INSERT_OK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447822), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_LOCATION_NOT_DEFINED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447858), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_LOCATION_NOT_ENOUGH_STORE_OVERFLOW() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(447916), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_LOCATION_NOT_SELECTED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448002), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_MANU_DATE_MUST_LESS_TODAY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448062), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NO_OF_LOCATION_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448130), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NO_OF_LOCATION_MUST_GREATER_ZERO() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448202), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NO_OF_PACK_LOCATION_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448284), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NO_OF_SERIAL_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448366), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NO_OF_SERIAL_MUST_GREATER_ZERO() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448434), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448512), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448596), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NOT_ALLOW_TO_UPDATE_ITEM_FROM_IN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448680), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_NOT_ALLOW_TO_UPDATE_UOM_FROM_IN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448762), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_A1_01() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448842), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_A1_02() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448884), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_A1_03() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448926), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_A2_01() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(448968), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_A2_02() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449010), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_A2_03() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449052), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_AGAIN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449094), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_B1_01() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449136), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_B1_02() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449178), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_B1_03() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449220), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_B2_01() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_B2_02() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449304), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_B2_03() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449346), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_FOUND_AT_OVERFLOW() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449388), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_SERIAL_STORE_AT_LAST_PLACE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449454), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SEARCH_WITHOUT_PARAMS() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449538), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SERIAL_NO() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449598), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_STORE_AT_LOCATION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449634), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SYSTEM_FOUND() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449686), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_IN_SYSTEM_FOUND_LOCATION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_INV_GET_DETAILS_TABLE_ERROR() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449788), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_INV_GET_MASTER_TABLE_ERROR() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449854), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_License_Error() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449918), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_License_Invalid() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449956), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_DUPLICATE_CODE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(449998), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_MISSING_RACKING() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450056), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_strMsg1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450116), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_strMsg2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450160), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_strMsg3() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450204), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_strMsg4() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450248), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_strMsg5() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450292), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOCATION_strMsg6() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450336), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_ALL_RIGHT_RESERVE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450380), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_CHANGE_DB_SETTING() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450438), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_CREATE_COM_PROFILE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450496), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_DAY_REMAIN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450556), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_ENTER_PASSWORD() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450600), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_ENTER_USERID() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450652), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_EXCEED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450700), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_EXCEED1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450736), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_EXCEED2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450774), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_EXCEED3() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450812), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_FAILED_LOGIN_TO_DB() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450850), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_FIRST_TIME_CREATE_PROFILE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450910), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_FREE_EDITION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(450984), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_FULL_VERSION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451032), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_IS_EXPIRE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451080), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LICENSE_DOWNGRADE1() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451122), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LICENSE_DOWNGRADE2() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451182), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LICENSE_DOWNGRADE3() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451242), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LOG_IN_FAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451302), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LOGIN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451348), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LOGIN_EVALUATION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451382), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_LOGIN_LOGIN_VERSION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(451438), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_0067() As String
            Get
                Return ResourceManager.GetString("Msg_0067", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0068() As String
            Get
                Return ResourceManager.GetString("Msg_0068", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0069() As String
            Get
                Return ResourceManager.GetString("Msg_0069", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0070() As String
            Get
                Return ResourceManager.GetString("Msg_0070", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0071() As String
            Get
                Return ResourceManager.GetString("Msg_0071", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0072() As String
            Get
                Return ResourceManager.GetString("Msg_0072", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0073() As String
            Get
                Return ResourceManager.GetString("Msg_0073", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0074() As String
            Get
                Return ResourceManager.GetString("Msg_0074", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0075() As String
            Get
                Return ResourceManager.GetString("Msg_0075", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0076() As String
            Get
                Return ResourceManager.GetString("Msg_0076", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0077() As String
            Get
                Return ResourceManager.GetString("Msg_0077", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0078() As String
            Get
                Return ResourceManager.GetString("Msg_0078", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0079() As String
            Get
                Return ResourceManager.GetString("Msg_0079", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0080() As String
            Get
                Return ResourceManager.GetString("Msg_0080", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0081() As String
            Get
                Return ResourceManager.GetString("Msg_0081", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0082() As String
            Get
                Return ResourceManager.GetString("Msg_0082", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0083() As String
            Get
                Return ResourceManager.GetString("Msg_0083", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0084() As String
            Get
                Return ResourceManager.GetString("Msg_0084", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0085() As String
            Get
                Return ResourceManager.GetString("Msg_0085", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0086() As String
            Get
                Return ResourceManager.GetString("Msg_0086", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0087() As String
            Get
                Return ResourceManager.GetString("Msg_0087", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0089() As String
            Get
                Return ResourceManager.GetString("Msg_0089", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_0090() As String
            Get
                Return ResourceManager.GetString("Msg_0090", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATE_BACK_TO_LOGIN_SCEEN() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATE_BACK_TO_LOGIN_SCEEN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATE_EXT_PERIOD_LESS() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATE_EXT_PERIOD_LESS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATE_EXT_PERIOD_SAME() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATE_EXT_PERIOD_SAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATE_EXT_SUBSCRIPTION_PERIOD_SAME() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATE_EXT_SUBSCRIPTION_PERIOD_SAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATE_UPD_EXT_PERIOD_FAILED() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATE_UPD_EXT_PERIOD_FAILED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATION_CANCEL_ACTIVATE() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATION_CANCEL_ACTIVATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATION_UNLOCK_INVALID_INPUT() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATION_UNLOCK_INVALID_INPUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ACTIVATION_UNLOCK_NEED_CODE() As String
            Get
                Return ResourceManager.GetString("Msg_ACTIVATION_UNLOCK_NEED_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADD_ITEM_INFO_FAILED() As String
            Get
                Return ResourceManager.GetString("Msg_ADD_ITEM_INFO_FAILED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADD_REMOVE_LIST_EXCEPTION() As String
            Get
                Return ResourceManager.GetString("Msg_ADD_REMOVE_LIST_EXCEPTION", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_ENTER_RACKING_COL_VALUE() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_ENTER_RACKING_COL_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_ENTER_RACKING_LEVEL_VALUE() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_ENTER_RACKING_LEVEL_VALUE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_ACCEPT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_GREATER_ZERO() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_LOCATION_ITEM_LIMIT_GREATER_ZERO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_MUST_ENTER_LOCATION_CODE() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_MUST_ENTER_LOCATION_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_MUST_ENTER_LOCATION_ITEM_LIMIT() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_MUST_ENTER_LOCATION_ITEM_LIMIT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_SUGGEST_WORD_END() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_SUGGEST_WORD_END", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDLOCATION_SUGGEST_WORD_START() As String
            Get
                Return ResourceManager.GetString("Msg_ADDLOCATION_SUGGEST_WORD_START", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDREMOVELIST_UOM_CANNOT_REM_COZ_STOCK() As String
            Get
                Return ResourceManager.GetString("Msg_ADDREMOVELIST_UOM_CANNOT_REM_COZ_STOCK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ADDREMOVELIST_UOM_STILL_USE() As String
            Get
                Return ResourceManager.GetString("Msg_ADDREMOVELIST_UOM_STILL_USE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ALERT_NOT_ALLOW_VIEW_WITH_NO_SET() As String
            Get
                Return ResourceManager.GetString("Msg_ALERT_NOT_ALLOW_VIEW_WITH_NO_SET", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_BROWSENETWORKPLACE_NOT_VALID_WORKSTATION_PC() As String
            Get
                Return ResourceManager.GetString("Msg_BROWSENETWORKPLACE_NOT_VALID_WORKSTATION_PC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msg_cant_apply_srnolimit() As String
            Get
                Return ResourceManager.GetString("msg_cant_apply_srnolimit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CCHRONOS_REPORTER() As String
            Get
                Return ResourceManager.GetString("Msg_CCHRONOS_REPORTER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CLSPICKING_FAILED_TO_LOCATE_SERIAL_NO() As String
            Get
                Return ResourceManager.GetString("Msg_CLSPICKING_FAILED_TO_LOCATE_SERIAL_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CLSPICKINGLIST_FAILED_UPDATE_SO_DELIVERY_QTY() As String
            Get
                Return ResourceManager.GetString("Msg_CLSPICKINGLIST_FAILED_UPDATE_SO_DELIVERY_QTY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ACCESS_DENIED() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ACCESS_DENIED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ADD_LIST_ALD_VOID() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ADD_LIST_ALD_VOID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ADD_LIST_END() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ADD_LIST_END", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ADD_LIST_NOT_INV() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ADD_LIST_NOT_INV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ADD_LIST_START() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ADD_LIST_START", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_APP_TERMINATE() As String
            Get
                Return ResourceManager.GetString("Msg_COM_APP_TERMINATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_COMPULSARY_FIELD() As String
            Get
                Return ResourceManager.GetString("Msg_COM_COMPULSARY_FIELD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_CONFIRM_FAILED() As String
            Get
                Return ResourceManager.GetString("Msg_COM_CONFIRM_FAILED", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_CONFIRM_OK() As String
            Get
                Return ResourceManager.GetString("Msg_COM_CONFIRM_OK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_CONFIRM_OKAY() As String
            Get
                Return ResourceManager.GetString("Msg_COM_CONFIRM_OKAY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_DISCARD() As String
            Get
                Return ResourceManager.GetString("Msg_COM_DISCARD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_DISCARD_CHANGES() As String
            Get
                Return ResourceManager.GetString("Msg_COM_DISCARD_CHANGES", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ERROR_CODE() As String
            Get
                Return ResourceManager.GetString("Msg_COM_ERROR_CODE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXCEED_LIMIT1() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXCEED_LIMIT1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXCEED_LIMIT2_1() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXCEED_LIMIT2_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXCEED_LIMIT2_2() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXCEED_LIMIT2_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXCEED_LIMIT2_3() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXCEED_LIMIT2_3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXCEED_LIMIT3() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXCEED_LIMIT3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_Exceed_WarehouseExpress() As String
            Get
                Return ResourceManager.GetString("Msg_COM_Exceed_WarehouseExpress", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_Exceed_WarehouseExpress_1() As String
            Get
                Return ResourceManager.GetString("Msg_COM_Exceed_WarehouseExpress_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_Exceed_WarehouseExpress_2() As String
            Get
                Return ResourceManager.GetString("Msg_COM_Exceed_WarehouseExpress_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_EXIT_APP() As String
            Get
                Return ResourceManager.GetString("Msg_COM_EXIT_APP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_FromDateToDate() As String
            Get
                Return ResourceManager.GetString("Msg_COM_FromDateToDate", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_INVALID_BOOL() As String
            Get
                Return ResourceManager.GetString("Msg_COM_INVALID_BOOL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_INVALID_DATE() As String
            Get
                Return ResourceManager.GetString("Msg_COM_INVALID_DATE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_INVALID_LOC_ID() As String
            Get
                Return ResourceManager.GetString("Msg_COM_INVALID_LOC_ID", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_INVALID_NUMERIC() As String
            Get
                Return ResourceManager.GetString("Msg_COM_INVALID_NUMERIC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_INVALID_SERIAL_NO() As String
            Get
                Return ResourceManager.GetString("Msg_COM_INVALID_SERIAL_NO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_MUST_NUMERIC() As String
            Get
                Return ResourceManager.GetString("Msg_COM_MUST_NUMERIC", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER() As String
            Get
                Return ResourceManager.GetString("Msg_COM_MUST_POSITIVE_AND_GREATER_ZERO_INTEGER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_MUST_POSITIVE_INTEGER() As String
            Get
                Return ResourceManager.GetString("Msg_COM_MUST_POSITIVE_INTEGER", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_MUST_POSITIVE_NUMERIC() As String
            Get
                Return ResourceManager.GetString("Msg_COM_MUST_POSITIVE_NUMERIC", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

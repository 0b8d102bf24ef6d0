Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_COM_NO_AUTHOR_CONFIRM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(436986), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_NO_AUTHOR_MODIFY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437040), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_NO_RECORD_UPDATE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437092), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_NOT_ALLOWED_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437144), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_PROD_CODE_LIMIT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437198), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_QUANTITY_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437248), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_RESTORE_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437310), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_ROW_MUST_HIGHLIGHT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437358), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_SAVE_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437414), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_SAVE_OK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437456), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_SAVE_OK_RESTART() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437490), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_UNDER_CONSTRUCTION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437540), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_VOID_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437596), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COM_VOID_OKAY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437638), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_ADD_COMPANY_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437676), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_ADD_COMPANY_FAILED_UPDATE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437740), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_ADD_COMPANY_OK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437818), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_ADD_COMPANY_OK_UPDATE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437874), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_CODE_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(437944), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_DUPLICATE_CODE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438006), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_DUPLICATE_COMPANY_CODE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438062), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_INCOMPLETE_FAX_FORMAT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438134), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_INCOMPLETE_PHONE_FORMAT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438204), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_NAME_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438278), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_COMPANY_NO_PROFILE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438340), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CUSTOMER_CODE_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438388), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CUSTOMER_DUPLICATE_CODE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438452), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ADJ_ITEM_MUST_SAME_SERIAL_ITEM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438510), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ADJ_OK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438606), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ADJ_UOM_MUST_SAME_SERIAL_UOM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_CHECKED_AT_LEAST_MOV_FRE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438746), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_CLOSE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438830), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_CLOSE_FAIL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438876), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_CLOSE_SUCCESS() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438932), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ERROR_GEN_UNLOCK_REC() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(438994), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ERROR_NO_DIFFER() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439070), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_INVALID_SERIAL_NO() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439136), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_INVALID_UOM() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439206), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ITEM_CODE_END() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439264), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_ITEM_CODE_START() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439326), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_LOCK_INVALID_QTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439392), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_MUST_ENTER_ADJ_QTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439460), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_MUST_ENTER_INFO() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439532), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_NO_RECORD_ADJ() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439598), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_RECORD_SELECTED_IS_LESS_THAN_NO_OF_NEED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439660), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_RELOCK_RULE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439774), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_SAMPLE_MUST_GREATER_ZERO() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439832), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_SERIAL_QTY_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439916), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_TOTAL_QTY_RULE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(439998), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_TXN_NO_IS_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440062), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_UOM_END() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440128), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_UOM_ITEM_END() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440178), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_CYCLE_COUNT_UOM_START() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440238), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_BACKUP_FILE_IO_ERROR() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440292), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_BACKUP_FILE_NOT_FOUND_CHECK_PERMISSION() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440354), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_LOSS_ALERT() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440452), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_BACKUP_CREATE_FOLDER() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440494), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_BACKUP_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440566), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_BACKUP_OK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440624), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_BACKUP_ONLY_ON_LOCAL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440674), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_CHOOSE_RESTORE_FILE() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440746), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_DIR_CANNOT_EMPTY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440816), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_DIR_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440880), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_INVALID_FOLDER_PATH() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(440938), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_MUST_SEL_PLAN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441008), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_RESTORE_FAILED() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_RESTORE_FAILED_ON_REMOTO_CONN() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441126), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_RESTORE_FILE_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441216), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_RESTORE_OK() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441292), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_RESTORE_OK_RESTART_NOW() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441344), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_MAIN_RESTORE_ONLY_ON_LOCAL() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441420), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_RESTORE_FILE_IO_PROB() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441494), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_RESTORE_NEED_ADMIN_USER() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441556), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_DATA_UNAUTHOR_BACKUP() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441624), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_CONTACT_PERSON() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441676), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_CURRENCY() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_CUSTOMER() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441768), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_ENTER_CUSTOMER_ADDRESS() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(441808), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

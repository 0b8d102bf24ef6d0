Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property Msg_Title_INFO1() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466032), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_QUES() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_QUES1() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466098), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_Title_WAR() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466132), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_DEFAULT_PRINTER_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466162), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_CHECKED_OPTION() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466236), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_COLUMN_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466302), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_ERROR_FILE_EXPORT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466372), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_ERROR_NO_COLUMN() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466444), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_EXIT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466512), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_FILE_COMPLETED1() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466558), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_FILE_COMPLETED2() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466626), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_FIND_FILE_PATH() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466694), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_EXPORT_TABLE_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466760), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_BACKUP_CAUTION() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466828), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_BACKUP_CAUTION1() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466894), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_BACKUP_CAUTION2() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(466962), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_BACKUP_CAUTION3() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467030), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_COLUMN_ERROR() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467098), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_DUPLICATE_DATA() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467160), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_FILE_LOADED() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467238), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_NO_CUSTCODE() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467310), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_NO_FIELD() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467382), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_NO_ITEMCODE() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467448), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_NO_MAP() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467520), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ERROR_NO_SUPPCODE() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467582), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_EXCEPTION_READ_FILE() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467654), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_EXIT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467730), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_FILE_LOADED1() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467776), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_FILE_LOADED2() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467838), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_FILE_LOADED3() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467900), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_FILE_LOADED4() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(467962), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_FIND_FILE_PATH() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468024), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ITEM_LIMIT1() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468090), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ITEM_LIMIT2() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468150), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_ITEM_LIMIT3() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468210), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_SHEET_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_IMPORT_TABLE_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468338), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_INVALID_LABEL_NAME() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468406), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_INVALID_PRINTER() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468466), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_001() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468520), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_002() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468562), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_003() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468604), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_004() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468646), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_005() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468688), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_006() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468730), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_007() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468772), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_008() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468814), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_009() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468856), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_010() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468898), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_011() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468940), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_012() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(468982), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_013() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469024), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_014() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_INFO_EMPTY() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469108), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_LABEL_NAME_IN_USE() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469164), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_LABEL_STILL_IN_USE() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469234), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_TOOLS_Mobile_Activate_Failed() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469294), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_TOOLS_Mobile_Activate_Failed_IncorrectCode() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469362), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_TOOLS_Mobile_Activate_Success() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469458), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MSG_TOOLS_Mobile_Activate_Success_Restart() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469528), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_NO_INFO_FOR_PRINT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469614), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_NO_LABEL_FOR_OPERATION() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469672), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_NOTHING_TO_PRINT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469740), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_PRINT_LABEL_INFO_EMPTY() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469796), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_PRINTER_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469864), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_TOOLS_REMOTE_PRINT_DOWN() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469922), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_UOM_ASSIGN_DEFAULT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(469980), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_UOM_CNT_BLANK() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(470028), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_UOM_NOT_FOUND() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(470066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Msg_UOM_ONLY_1_DEFAULT() As String
            Get
                Return ResourceManager.GetString(Global.StringDecoding.StringDecoder.Decode(470104), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property network_monitor_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Global.StringDecoding.StringDecoder.Decode(470152), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property network_monitor_241() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Global.StringDecoding.StringDecoder.Decode(470192), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Global.StringDecoding.StringDecoder.Decode(470234), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ok4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Global.StringDecoding.StringDecoder.Decode(470242), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Operation_Main_Menu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Global.StringDecoding.StringDecoder.Decode(470252), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Operation_menu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(Global.StringDecoding.StringDecoder.Decode(470294), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

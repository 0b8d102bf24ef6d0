Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtraFrmStorageAddInfoSetupScreen_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(590600), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtraFrmSupplier_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(590692), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtraFrmSystemSetting_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(590750), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtraFrmTryRemaining_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(590818), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtraFrmUpgrade_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(590884), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtraFrmUserManager_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(590940), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property String_XtrFrmAddNewUser_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(591004), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property system_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591064), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property system_write_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591086), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property technology_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591120), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Tool() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591150), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property urgent_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591162), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property urgent_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591184), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property urgent_write_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591206), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property urgent_zoom_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591240), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property urgent_zoom_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591272), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property views_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591304), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property wap_write_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591324), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Women() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(591352), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property inventory_unlock_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431070), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property inventory_unlock_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431112), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property inventory_write_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431154), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property inventory_write_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431194), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property knob_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431234), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property library_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431252), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loading_page_2010_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431276), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loading_page_2010_green() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431324), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property loading_page_2010_purple() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431374), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property location_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431426), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property location_241() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431452), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property location_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431480), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property location_321() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431506), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property location_info_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431534), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property menuarrowclose1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431570), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property money_bag_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431604), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property money_bag_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431632), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MovingFrequencyDef() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(431660), resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0002() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431700), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0003() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431720), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0004() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431740), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0005() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431760), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0006() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431780), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0007() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431800), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0008() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431820), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0009() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431840), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0010() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431860), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0011() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431880), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0012() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431900), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0013() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431920), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0014() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431940), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0015() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431960), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0016() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(431980), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0017() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432000), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0018() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432020), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0019() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432040), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0020() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432060), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0021() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432080), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0022() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432100), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0023() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432120), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0024() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432140), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0025() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432160), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0026() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432180), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0027() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432200), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0028() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432220), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0029() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432240), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0030() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432260), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0031() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432280), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0032() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432300), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0033() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432320), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0034() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432340), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0035() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432360), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0036() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432380), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0037() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432400), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0038() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432420), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0039() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432440), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0040() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432460), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0041() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432480), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0042() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432500), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0043() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432520), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0044() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432540), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0045() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432560), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0046() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432580), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0047() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432600), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0048() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432620), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0049() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432640), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0050() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432660), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0051() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432680), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0052() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432700), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0053() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432720), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0054() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432740), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0055() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432760), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property msg_0056() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432780), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0058() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432800), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0061() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432820), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0062() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432840), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0063() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432860), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0064() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432880), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0065() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432900), resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property Msg_0066() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(432920), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property operator_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470326), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property out_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470352), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property out_mouse_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470372), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property out_mouse_leave() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470406), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property out_small_icon() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470440), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property out_small_icon_mouse_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470472), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property out_small_mouse_hover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470528), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470574), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property play_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470592), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property provider_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470610), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property provider_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470636), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property purchases_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470662), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property purchases_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470690), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property raw_material_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470718), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property raw_material_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470752), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RecipeBackground() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470786), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property retrieve() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470822), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SALES_PICK() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470842), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property schedule_clock_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470866), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property schedule_clock_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470904), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_box_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470942), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property send_box_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470968), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property serial_number_write_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(470994), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property serial_number_write_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471042), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property skills_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471090), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property software_down_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471112), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property software_info_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471148), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property software_up_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471184), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property sphere_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471216), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_background() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471238), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property splash_background___Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471276), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stamp_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471328), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property stamp_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471348), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property STATIC_TXT_ADD_NEW() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471368), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATIC_TXT_BROWSE_MORE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471408), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property STATIC_TXT_RESTORE() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471456), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property storage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471496), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property store_house_down_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471514), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property store_house_up_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringProtection.StringDecoder.Decode(471556), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property string_add_tab_page() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471594), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Alert() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471636), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property string_alert_event() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471664), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_alert_id() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471704), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_CBrowseForSQLServer_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471738), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_CBrowseForSQLServer_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471832), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_CBrowseForSQLServer_XtraTabControlBrowseServer_XtraTabPageLocalServer_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(471898), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_CBrowseForSQLServer_XtraTabControlBrowseServer_XtraTabPageNetworkServer_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472064), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_cmdCreateUser_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472234), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Add_Filter_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472288), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_AddInfo_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472350), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_AdvancedSearch_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472400), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_AlertEventsSummary_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472464), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_Alternate_Item_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472536), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_area_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472600), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_btnChange_Properties_Buttons_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472650), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_custom_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472748), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_Last7Days_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472812), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_LastMonth_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472882), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_LastQuarter_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(472952), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_LastWeek_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473026), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_LastYear_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473094), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisMonth_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473162), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisMonthToDate_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473232), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisQuarter_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473314), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisQuarterToDate_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473388), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_thisweek_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473474), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisWeekToDate_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473542), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisYear_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473622), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_ThisYearToDate_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473690), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_COM_cbRange_today_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringDecoder.Decode(473770), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

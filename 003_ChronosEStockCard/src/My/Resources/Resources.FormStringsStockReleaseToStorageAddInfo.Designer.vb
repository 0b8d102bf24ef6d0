Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmStockRelease_lyCheckAll_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(562554), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyChkBox1_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(562650), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyChkBox2_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(562744), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyClear_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(562838), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyClose_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(562928), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lycmdAdvFilter_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563018), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lycmdFindIt_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563122), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyctlFilter_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563220), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyctlRemark_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563318), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyGrandTotal_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563416), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyHistory_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563500), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyPickRelease_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563594), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyPrintList_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563696), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyRelease_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563794), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockRelease_lyStkReleaseDetails_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(563888), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_cboItemCode_SuperTipContents() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564002), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_cboLctCode_SuperTipContents() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564102), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_chkEmpty_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564200), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_chkHigh_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_chkLower_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564338), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_chkMedium_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564408), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_chkNoMove_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564480), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_cmdLocation_SuperTipContents() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564552), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_DockPanel1_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564652), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_gvStockTake_GroupPanelText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564726), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_gvStockTake_OriginalItems_Caption() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564822), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_gvStockTake_status_desc_Caption() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(564932), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_gvStockTake_VerifyItems_Caption() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565038), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_LayoutControlItem3_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565144), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_lblStatusText_Active_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565234), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_lblStatusText_Adjusted_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565328), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_lblStatusText_Closed_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565426), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_rbHitRank_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565520), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_rbRandom_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565592), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTake_rbTxnNo_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565662), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTakeLock_chkRelock_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565730), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTakeLock_gvStockTakeLock_item_desc_Caption() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565810), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTakeLock_gvStockTakeLock_relock_qty_Caption() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(565928), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTakeLock_lblDesc1_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566048), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTakeLock_lblDesc2_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566126), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStockTakeLock_lblDesc3_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566204), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdAddInfo_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566282), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdAgain_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566358), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdClose_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566430), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdConfirm_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566502), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdMultipleItem_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566578), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdReprint_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566664), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdsearch_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566740), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdSelectLoc_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566814), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_cmdSelectLoc_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566888), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_itemUOMLookup_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(566968), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567050), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlGroup4_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567138), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlGroupFloorMap_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567226), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem1_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567328), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem10_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567430), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem12_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567518), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem15_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567622), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem2_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567726), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem3_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567828), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem4_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(567930), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem5_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568032), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem6_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568134), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItem7_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568236), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_LayoutControlItemNewLocationMap_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568338), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_No_of_PackBin_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568466), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568542), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorage_TxtQty_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568590), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfo_GrpCtrlPreviousInfo_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568658), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfo_Label1_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568760), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfo_Label2_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568836), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfo_Label3_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568912), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfo_Label5_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(568988), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfo_lblItem_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(569064), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfoSetupScreen_AlllistLayout_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(569142), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfoSetupScreen_cmdDown_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(569254), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfoSetupScreen_cmdUp_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(569354), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfoSetupScreen_layoutControlItem7_CustFormText() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(569450), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmStorageAddInfoSetupScreen_lblNotes_Text() As String
            Get
                Return ResourceManager.GetString(StringEncoding.StringDecoder.Decode(569588), resourceCulture)
            End Get
        End Property
    End Module
End Namespace

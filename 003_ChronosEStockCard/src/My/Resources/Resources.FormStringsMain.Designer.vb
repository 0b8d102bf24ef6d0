Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmMain_lycMonth_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535210), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycSuppCust_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535270), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycTxnNo_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535336), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycUnitCost_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535396), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lygFilter_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535462), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_NavBarGroupOperation_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535524), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_NavBarGroupRc_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535614), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_NavBarGroupReport_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535690), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_NavBarGroupSoftwareInfo_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535774), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_NavBarGroupUtilities_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535870), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvAboutDialog_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(535960), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvCheckForUpdate_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536036), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvHelp_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536118), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvProductRegister_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536180), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvQuickStart_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536264), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvTutorial_Caption() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536338), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_nvUpgradeProduct() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536408), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_picAlert_ToolTip() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536474), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_radGroup_Item0_Desc() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536540), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_radGroup_Item1_Desc() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536612), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_radGroup_Item3_Desc() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536684), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_CustomerMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536756), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_ErrorOnPage_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536864), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_ItemCategoryMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(536956), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_ItemGroupMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537072), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_OperationTaskMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537182), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_PackingMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537300), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_PaymentTermMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537406), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_Report_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537520), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_SupplierMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537602), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_strTabHeader_UOMMaintenance_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537710), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvOperation_ndStockAdjust_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537808), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvOperation_ndStockLock_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537902), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvOperation_ndStockUnlock_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(537992), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_nd07_ToolTipText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538086), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_Nd070_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538162), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_nd15_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538226), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_nd60_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538288), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndAlert_nd16_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538350), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndAlert_nd24_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538428), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndAlert_ToolTipText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538506), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd08_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538588), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd09_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538664), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd10_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538740), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd11_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538816), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd12_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538892), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_nd14_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(538968), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndItem_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539044), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndSYS_nd17_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539110), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndSYS_nd18_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539184), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndSYS_nd19_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539258), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndSYS_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539332), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvRC_ndSYS_ToolTipText() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539396), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_DailyStock_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539474), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_InvDaily_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539556), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_nd066_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539634), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_nd067_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539728), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_nd068_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539822), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_nd069_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(539916), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Nd071_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540010), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Nd072_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540104), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_nd48_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540198), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node0_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540290), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node1_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540384), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node10_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540478), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node11_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540574), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node12_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540670), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node13_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540766), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node14_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540862), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node2_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(540958), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node3_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541052), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node4_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541146), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node5_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541240), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node6_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541334), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node7_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541428), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node8_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541522), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_ndCustomer_Node9_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541616), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_nd45_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541710), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_tvReport_NdSupplier_nd46_Text() As String
            Get
                Return ResourceManager.GetString(StringProtection.StringTable.Decrypt(541802), resourceCulture)
            End Get
        End Property

    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmStorageAddInfoSetupScreen_SelectedListLayout_Text() As String
            Get
                Return ResourceManager.GetString("KEeXxO$iLxX&QR!1$pJ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSupplier_cmdLinkSupplierItems_Text() As String
            Get
                Return ResourceManager.GetString("Zy4!KAtXAKsoh6c8M1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSupplier_GrpctrlMainSupplier_Text() As String
            Get
                Return ResourceManager.GetString("uh2dEk5dH3ns1L$k5S", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSupplier_GrpCtrlPurchaseItem_Text() As String
            Get
                Return ResourceManager.GetString("XjaIGu7wqo!9QhfFZQ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSupplier_lblSuppCode_Text() As String
            Get
                Return ResourceManager.GetString("g&eV&Y4IVe5iRfM$A0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSupplier_lblsuppGroup_Text() As String
            Get
                Return ResourceManager.GetString("SZOF4OEw&9pFQ8mFta", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSupplier_lblsuppName_Text() As String
            Get
                Return ResourceManager.GetString("mCzdA&2TASmq2ujUds", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_chkAutoPrintTagOUT_Text() As String
            Get
                Return ResourceManager.GetString("Kz1wDPm8gU9m$tKvd6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_chkBlockUserRetrieveIfNotFollowRule_Text() As String
            Get
                Return ResourceManager.GetString("fY3GSMYNs&krMg9czD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_chkEnableAutoUpdateItem_Text() As String
            Get
                Return ResourceManager.GetString("fs1rnE&SXTGQOYNowR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_chkenablePrinttagIN_Text() As String
            Get
                Return ResourceManager.GetString("i4pV!0zDZYqPRTM2Iv", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_chkEnableUOMConversion_Text() As String
            Get
                Return ResourceManager.GetString("CLF234J!lgq5SYproT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_chkPromptUserIfNotRetrieveFollowRule_Text() As String
            Get
                Return ResourceManager.GetString("XdF99r9w!ymHFLIyv6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_ChkVerifySalesOrderAtIN_Text() As String
            Get
                Return ResourceManager.GetString("FF3MWW&IrVAlxFRSv_E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_cmdResetHitRank_Text() As String
            Get
                Return ResourceManager.GetString("qK9DR3Uxhg$3trmr3_", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupBox1_Text() As String
            Get
                Return ResourceManager.GetString("sRppJhhEq!GH$iNNb_", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupBox2_Text() As String
            Get
                Return ResourceManager.GetString("SuoRnM$$TuxsGTkNxE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupBox3_Text() As String
            Get
                Return ResourceManager.GetString("q2P7RkMFgaslsp6QCL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupBox4_Text() As String
            Get
                Return ResourceManager.GetString("f4VCsjdw&f3KwnjFQp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupBox5_Text() As String
            Get
                Return ResourceManager.GetString("KqLYcagL0NNjgtwUWI", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupBoxResetHitRank_Text() As String
            Get
                Return ResourceManager.GetString("NT&u6TdOP6gkA&c5o7f", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupControl1_Text() As String
            Get
                Return ResourceManager.GetString("wdK6$L9n7k&Z4tFodz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GroupControl3_Text() As String
            Get
                Return ResourceManager.GetString("VUsnmbaHF8K2jQJTuD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_GrpCtrlDOLabel_Text() As String
            Get
                Return ResourceManager.GetString("fF6cWk4!Utw2qXyy&", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_Label3_Text() As String
            Get
                Return ResourceManager.GetString("br0I5VDBCLWXRHpvTx", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_Label4_Text() As String
            Get
                Return ResourceManager.GetString("iR57ep2a6QTZ&t2w!Y", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("ipkF5nd&3ST0BS8f4Ew", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString("A7PKWUP7Giz9LD3TwX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl26_Text() As String
            Get
                Return ResourceManager.GetString("mCkbhnju3iM0mYx9jZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl27_Text() As String
            Get
                Return ResourceManager.GetString("RY8fnmmfiae0SY_QAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl4_Text() As String
            Get
                Return ResourceManager.GetString("dcn_Bo7fGbPhNp6$Wh", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl48_Text() As String
            Get
                Return ResourceManager.GetString("zyvXh2G!SPxsjH9U2M", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl5_Text() As String
            Get
                Return ResourceManager.GetString("ezkfRqrnPVv5euaa8b", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LabelControl9_Text() As String
            Get
                Return ResourceManager.GetString("EOaOrI3IA4AN5Q67Xs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_lblDefaultINOperation_Text() As String
            Get
                Return ResourceManager.GetString("cM5Jx&hfsd!7snmozl2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_LblINCommon_Text() As String
            Get
                Return ResourceManager.GetString("utLNNZ0xm$RE4k$c_E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_lblResetDate_Text() As String
            Get
                Return ResourceManager.GetString("r783XsdSyQokgQ_kO$", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_lblSelLanguage_Text() As String
            Get
                Return ResourceManager.GetString("TauCUUl1dWIgqjk3qZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_rdUseCustomCat_Text() As String
            Get
                Return ResourceManager.GetString("aHK8zV7igTgsa0YpGM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_rdUseGeneral_Text() As String
            Get
                Return ResourceManager.GetString("$FB9giT4jEaZCv3Cn6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_XtraTabPage1_Text() As String
            Get
                Return ResourceManager.GetString("AVPNuePGsa4Ux3RQnO", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_XtraTabPage2_Text() As String
            Get
                Return ResourceManager.GetString("kP05qBTXs&MusaSX$3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_XtraTabPage3_Text() As String
            Get
                Return ResourceManager.GetString("K&h0IEguaRAQn&0DeL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_XtraTabPageMaintenance_Text() As String
            Get
                Return ResourceManager.GetString("O8eXIp8mlfu38BleJ0i", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmSystemSetting_XtraTpPickingModule_Text() As String
            Get
                Return ResourceManager.GetString("Bl5Agx1REY1BTUMdgt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_balance_Text() As String
            Get
                Return ResourceManager.GetString("aldkCMTloS8a0Onq_Y", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_cmdActivate_Purchase_and_Activate_Text() As String
            Get
                Return ResourceManager.GetString("OdFo2XTekV2vhd3jix", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_cmdActivate_Register_and_Activate_Text() As String
            Get
                Return ResourceManager.GetString("YZWm5v7vZ!!PuVc2Vy", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_cmdActivate_Text() As String
            Get
                Return ResourceManager.GetString("VfEEeU6KxiaWuB32eG", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_cmdTry_Text() As String
            Get
                Return ResourceManager.GetString("iGXya1N4lSkUtJh85Y", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString("KAL0h37$XA57lU8IPo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblDay_Expired_Text() As String
            Get
                Return ResourceManager.GetString("SGmKwowMMT$SZhzHKO$", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblDay_of_Text() As String
            Get
                Return ResourceManager.GetString("kN71MqQ$$Y&yJHG&QyV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblDay_remaining_day_Text() As String
            Get
                Return ResourceManager.GetString("fvw7Hs339dn8fjqR5y", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblExpired_purchase_Text() As String
            Get
                Return ResourceManager.GetString("e0dKrrr&lpl1HTt$DB04", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblExpired_purchase2_Text() As String
            Get
                Return ResourceManager.GetString("cJAZ1qhb!7sYFTXxxo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblExpired_register_Text() As String
            Get
                Return ResourceManager.GetString("uF2b1&2_1gV1HvrW$YJ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmTryRemaining_lblExpired_Text() As String
            Get
                Return ResourceManager.GetString("cj4Ua!2Q93Q3PuC4L1h", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUpgrade_cmdActivate_Text() As String
            Get
                Return ResourceManager.GetString("p!i$hb252pF$doFOpD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUpgrade_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("lLH!UwCrIDcOa3!2zg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUpgrade_lblTitle_Text() As String
            Get
                Return ResourceManager.GetString("Zwho0&TuXH6t9ZE8Vx", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdAddGroup_Text() As String
            Get
                Return ResourceManager.GetString("W$qbqJIfJL49V2noeS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdAddUser_Text() As String
            Get
                Return ResourceManager.GetString("o6t!ImA0Ryporb1&80", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdApplyNewPass_Text() As String
            Get
                Return ResourceManager.GetString("wqi$NMP2ZhUhJ&ydQZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdRemoveGroup_Text() As String
            Get
                Return ResourceManager.GetString("J$RNuhV8wXU7eBfqh1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdRemovePic_Text() As String
            Get
                Return ResourceManager.GetString("oxC1jVvejGhZYUbmGK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdRemoveUser_Text() As String
            Get
                Return ResourceManager.GetString("pIctnc2rk$PcMJYoQD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_cmdSetPic_Text() As String
            Get
                Return ResourceManager.GetString("km1Ra1Oas&bA5jbR78", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_GroupControl3_Text() As String
            Get
                Return ResourceManager.GetString("rUt3Sdr27zlu8a2w!c", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_GroupControl5_Text() As String
            Get
                Return ResourceManager.GetString("PFmUZHyv3cdq!uRqb0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("_gypnBLQ1B7w0V_rYA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl10_Text() As String
            Get
                Return ResourceManager.GetString("Xab7McvA&ohI!lyJxLx", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl11_Text() As String
            Get
                Return ResourceManager.GetString("uXol7Yf16&Ez151ovH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl13_Text() As String
            Get
                Return ResourceManager.GetString("N&CXNX6ICP$w5LhSDd$", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl14_Text() As String
            Get
                Return ResourceManager.GetString("y4FPAfGeFCezB3io0sz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl15_Text() As String
            Get
                Return ResourceManager.GetString("gvA&p6R6sBsVnfvEq", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl16_Text() As String
            Get
                Return ResourceManager.GetString("WFV_NOILyNvzn2Sgla", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString("KPq2yyYHHxMrn8ipL9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl3_Text() As String
            Get
                Return ResourceManager.GetString("i5DWrp!WAiIicL0Ccq", resourceCulture)
            End Get
        End Property

    End Module
End Namespace

Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmUserManager_LabelControl7_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(576748), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl8_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(576832), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_LabelControl9_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(576916), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_lblUserGroupName_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577000), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_tvPrivileges_Node0_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577090), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_tvPrivileges_Node1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577184), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_tvPrivileges_Node2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577278), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_XtraTabPageGroup_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577372), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_XtraTabPageGroupMember_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577462), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_XtraTabPageGroupPrivileges_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577564), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_XtraTabPageMain_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577674), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_XtraTabPageMainGroup_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577762), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmUserManager_XtraTabPagePassword_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577860), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_cmdFixedItem_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(577956), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_cmdRemoveFixedItem_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578048), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_cmdRemoveTab_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578152), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_cmdRenameSelectedTab_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578244), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_EmptySpaceItem3_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578352), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_GridViewLocation_GroupPanelText() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578450), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578570), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578676), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_LocationMaintenance_LayoutControlItem2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578780), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Msg_Choose_Sample_DB() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578884), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Msg_No_Sample_DB() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578942), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Msg_Only_1_Sample_DB() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(578992), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Preview_Report_Failed() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579050), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Printing_Not_Supported() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579110), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_Trial30days() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579172), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_tv_alert_details() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579212), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlActivationOptions_lblText_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579262), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlActivationOptions_rdOptions_Item0_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579356), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlActivationOptions_rdOptions_Item1_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579466), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlAlertDetails_tc_XtraTabPage1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579576), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlAlertDetails_tc_XtraTabPage2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579676), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlAlertDetails_tc_XtraTabPage3_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579776), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupNow_GCBackupDirectory_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579876), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupNow_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(579974), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupSetting_lblBackupPlan_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580056), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupSetting_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580154), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupSetting_RDBackupPlan_Item0_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580244), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupSetting_RDBackupPlan_Item1_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580352), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlBackupSetting_RDBackupPlan_Item2_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580460), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataArchiveSet_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580568), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataArchiveSet_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580668), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataArchiveSet_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580768), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataTaskStep1_lblBanner_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580860), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataTaskStep1_RGtaskSelect_Item0_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(580950), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataTaskStep1_RGtaskSelect_Item1_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581058), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataTaskStep1_RGtaskSelect_Item2_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581166), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlDataTaskStep1_RGtaskSelect_Item3_Desc() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581274), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblIndentification_request_by_email_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581382), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblIndentification_request_by_fax_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581536), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblIndentification_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581686), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblResult_check_mailbox_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581806), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblResult_error_initialize_email_client_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(581936), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblText_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582098), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_lblText_validate_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582196), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterActivationCode_llblResult_activation_success_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582312), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl10_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582454), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl11_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582560), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl12_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582666), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl15_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582772), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl19_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582878), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(582984), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl5_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583088), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl6_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583192), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_LabelControl9_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583296), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlEnterCompanyInfo_lblText_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583400), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserctrlGC_lblRemark_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583492), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlGeneralViewer_XtraTabPageActiveList_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583560), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlGeneralViewer_XtraTabPageKIVList_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583674), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlGeneralViewer_XtraTabPageVoidList_Text() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583782), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_Band_InBy_Caption() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583892), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_Band_OutBy_Caption() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(583978), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_ClosingStock_Caption() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(584066), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_CycleCount_Caption() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(584164), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_GoodsDelivery_Caption() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(584258), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_UserCtrlMonthEnd_gv_GoodsReceived_Caption() As String
            Get
                Return ResourceManager.GetString(Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(584358), resourceCulture)
            End Get
        End Property

    End Module
End Namespace

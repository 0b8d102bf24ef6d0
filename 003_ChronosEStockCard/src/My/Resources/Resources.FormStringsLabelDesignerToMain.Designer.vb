Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmLabelDesigner_cmdSetPicture_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_cmdSetPicture_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_Edit_Label_Design_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_Edit_Label_Design_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_FontTypeitem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_FontTypeitem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_GroupTabPicProperties_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_GroupTabPicProperties_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_GroupTabProperties_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_GroupTabProperties_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlGroup4_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlGroup4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlGroup5_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlGroup5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlGroup6_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlGroup6_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlItem14_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlItem14_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlItem16_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlItem16_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlItem17_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlItem17_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlItem18_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlItem18_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlItem19_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlItem19_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_LayoutControlItem20_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_LayoutControlItem20_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_MemoFreeTextitem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_MemoFreeTextitem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_ModifyLabelDesign_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_ModifyLabelDesign_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_NewLabel_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_NewLabel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_NewLabelDesign_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_NewLabelDesign_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_NMCharLengthitem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_NMCharLengthitem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_PrintItemLookupEdititem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_PrintItemLookupEdititem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelDesigner_txtFontSizeitem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelDesigner_txtFontSizeitem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelSummary_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelSummary_LayoutControlGroup2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLabelSummary_LayoutControlGroup3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLabelSummary_LayoutControlGroup3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_cmdRemoveFixedItem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_cmdRemoveFixedItem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_cmdRemoveTab_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_cmdRemoveTab_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_cmdRenameSelectedTab_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_cmdRenameSelectedTab_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_EmptySpaceItem3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_EmptySpaceItem3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_GridViewLocation_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_GridViewLocation_GroupPanelText", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_gv_column_prefix_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_gv_column_prefix_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_gv_level_prefix_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_gv_level_prefix_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_gv_location_description_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_gv_location_description_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_gv_location_item_limit_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_gv_location_item_limit_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_gv_mix_serial_no_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_gv_mix_serial_no_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_gv_racking_name_Caption() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_gv_racking_name_Caption", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_LayoutControlGroup2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_LayoutControlItem2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_LayoutControlItem2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_MenuItem_AddNewLocRight_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_MenuItem_AddNewLocRight_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_MenuItem_AddNewLocTop_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_MenuItem_AddNewLocTop_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_MenuItem_MoveRackTo_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_MenuItem_MoveRackTo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationMaintenance_MenuItem_Properties_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationMaintenance_MenuItem_Properties_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_cmdApply_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_cmdApply_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_cmdMoreLoc_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_cmdMoreLoc_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_cmdRemoveItem_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_cmdRemoveItem_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_LayoutControlGroup2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_LayoutControlGroup3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_LayoutControlGroup3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_LayoutControlGroup4_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_LayoutControlGroup4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_LayoutControlGroup5_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_LayoutControlGroup5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_rdByKeyword_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_rdByKeyword_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_rdByRack_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_rdByRack_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationProperties_rdBySelectedLocation_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationProperties_rdBySelectedLocation_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_GroupCtrlRack_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_GroupCtrlRack_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlGroup2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlGroup5_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlGroup5_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem12_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem12_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem13_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem13_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem3_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem3_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem4_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem4_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem8_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem8_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLocationRackEditing_LayoutControlItem9_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLocationRackEditing_LayoutControlItem9_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_cmdActivate_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_cmdActivate_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_cmdBuyActivate_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_cmdBuyActivate_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_cmdDbSetup_ToolTip() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_cmdDbSetup_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_cmdExit_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_cmdExit_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_cmdLogin_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_cmdLogin_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_lblCompany_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_lblCompany_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_PasswordLabel_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_PasswordLabel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLogin_UsernameLabel_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLogin_UsernameLabel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmLookupFormDisplay_lblInfo_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmLookupFormDisplay_lblInfo_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_cmdSaveLayout_ToolTip() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_cmdSaveLayout_ToolTip", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_GroupControl1_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_GroupControl1_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_GroupControl2_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_GroupControl2_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycAlertEvent_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_lycAlertEvent_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycArea_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_lycArea_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycCommon_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_lycCommon_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycDays_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_lycDays_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycExpiryDay_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_lycExpiryDay_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmMain_lycLct_Text() As String
            Get
                Return ResourceManager.GetString("String_FrmMain_lycLct_Text", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

Namespace My.Resources

    Partial Friend Module Resources

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem7_Text() As String
            Get
                Return ResourceManager.GetString("67C4EE628E56493940C3B1C82430B872", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddLocationCode_LayoutControlItem8_Text() As String
            Get
                Return ResourceManager.GetString("DD1A087BCCDC8736729E5D406D80BDFA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddRemoveList_AlllistLayout_Text() As String
            Get
                Return ResourceManager.GetString("7657668511980595BA36ED0172568D58", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAddRemoveList_SelectedListLayout_Text() As String
            Get
                Return ResourceManager.GetString("142236F7FBCA14BD1EDF5ADF8AC8E78E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAdvancedSearch_LayoutControlGroup3_Text() As String
            Get
                Return ResourceManager.GetString("E06A09F81FD86EDFA8761808B05C6F47", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAdvancedSearch_LayoutControlGroup4_Text() As String
            Get
                Return ResourceManager.GetString("B0F71E2EC6CBAE9A0F824C1724DF0A73", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertAdressBook_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString("48BC03BDDF03A619E196955281FB3E14", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_chkDefault_Text() As String
            Get
                Return ResourceManager.GetString("F6188519A6716A072A54B366FFFE7CC5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_chkEnableAlertEmail_Text() As String
            Get
                Return ResourceManager.GetString("A9D6C1AB92179B7EEA3AF85018990E83", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_chkEnableWorkstation_Text() As String
            Get
                Return ResourceManager.GetString("70C17A472EA2B14C19F032049D297603", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlGroup2_Text() As String
            Get
                Return ResourceManager.GetString("DC1DE04C16AB7354C199052CA796E211", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlGroup3_Text() As String
            Get
                Return ResourceManager.GetString("B2A7709E90854ED597AEC3BE818EA42F", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem10_Text() As String
            Get
                Return ResourceManager.GetString("C0969FB24173084E8CEB9F8B936F5057", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem11_Text() As String
            Get
                Return ResourceManager.GetString("B1C18416F1DC454DB1FD6D93BEC31CBF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem13_Text() As String
            Get
                Return ResourceManager.GetString("34B389F4A9796918514C729446278879", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem3_Text() As String
            Get
                Return ResourceManager.GetString("C15991B3F1D74A36EB939C59B5135078", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem4_Text() As String
            Get
                Return ResourceManager.GetString("1D344D4E5C18308B2B1129436489B4F3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem5_Text() As String
            Get
                Return ResourceManager.GetString("CD25A8BE95764AE3571387D2EBBD8760", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem6_Text() As String
            Get
                Return ResourceManager.GetString("F6A0554260804F9A161DF4C88FEE6729", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertConfiguration_LayoutControlItem7_Text() As String
            Get
                Return ResourceManager.GetString("7DE8664F32AA0B5C4EAB2C8868C9A800", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_cmdMove_Text() As String
            Get
                Return ResourceManager.GetString("AE254BF7CE1325BE638FDD284691490B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_cmdMoveAll_Text() As String
            Get
                Return ResourceManager.GetString("17B9BCA16F7827DEE82B60C68E510B06", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_cmdRemove_Text() As String
            Get
                Return ResourceManager.GetString("046B312E20B36FEE20B32E3B7C7CC39C", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_cmdRemoveAll_Text() As String
            Get
                Return ResourceManager.GetString("042D50C8AD4238A44FB821917CC9B7D8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString("C2FC1AD3ABF0BA230F68569BBB47666E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_LayoutControlItem10_Text() As String
            Get
                Return ResourceManager.GetString("41F821C7A9DC2DFBBDEA3C099C16EED6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_LayoutControlItem2_Text() As String
            Get
                Return ResourceManager.GetString("70EA1077D9667D269E4D0E240821CDE4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertEvent_LayoutControlItem9_Text() As String
            Get
                Return ResourceManager.GetString("C96620464972158ECC72B4C9FD2D1BC7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_current_qty_Caption() As String
            Get
                Return ResourceManager.GetString("0B7B55FEE6A0D7F5C8D295A99906B155", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_event_code_Caption() As String
            Get
                Return ResourceManager.GetString("449E1DE586F7E55F003111132A1745BB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_event_desc_Caption() As String
            Get
                Return ResourceManager.GetString("7912F4A2CA66133B7C7B369A036784B9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("E60226CEE0827350C2B3CA1C80374CE0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_id_Caption() As String
            Get
                Return ResourceManager.GetString("B30783A3837EA444FDF3A17897BE8F6B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_item_reorder_level_Caption() As String
            Get
                Return ResourceManager.GetString("B998411631AF4F495B5A79ADA74176CE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvInv_trigger_datetime_Caption() As String
            Get
                Return ResourceManager.GetString("5F8F9857C3632ABD83F3C53D65F62C11", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvItemReserve_duration_Caption() As String
            Get
                Return ResourceManager.GetString("95FBE67E208E0A83225797C09653B6EE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvItemReserve_reserve_date_Caption() As String
            Get
                Return ResourceManager.GetString("1D6FF4CBEDAB8B206B5BB9FE7DEACDF1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_gvShelfLife_balance_shelflife_Caption() As String
            Get
                Return ResourceManager.GetString("CC59E5F83669A567304908E8AD8EC436", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("BD558537AA5D7AB97CC65629E02F84F5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString("1EECA0547E6C77D6D1D64D62C89B65B5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_tc_XtraTabPage1_Text() As String
            Get
                Return ResourceManager.GetString("397510F9F300889E83F70C2C68C3911D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_tc_XtraTabPage2_Text() As String
            Get
                Return ResourceManager.GetString("9493A6074C3F01E11CC9B41E2E4E3129", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertMessageViewer_tc_XtraTabPage3_Text() As String
            Get
                Return ResourceManager.GetString("DF6686DBD34C806C517EAB348EBD8D06", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_cmdAddAlert_Text() As String
            Get
                Return ResourceManager.GetString("B0556A4F9CD0427B979140CC88C0DD1C", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_cmdAddress_Text() As String
            Get
                Return ResourceManager.GetString("1DD3B51053A2B3E8D84AD12DA66581A2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_cmdConfig_Text() As String
            Get
                Return ResourceManager.GetString("B4F651F39B73382ED3219792B03108CA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_cmdDelete_Text() As String
            Get
                Return ResourceManager.GetString("75F134D748DB74AE774F2947A5DBE3CE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_cmdDeleteEvent_Text() As String
            Get
                Return ResourceManager.GetString("2F0A66CBF62F52674FAF9132A9978150", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvAlertSum_activate_Caption() As String
            Get
                Return ResourceManager.GetString("07AE12764C82D50F9EACE0E0A0D161BE", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvAlertSum_creator_user_Caption() As String
            Get
                Return ResourceManager.GetString("53B25F62F5478CD8FBBFE6F22B5A318D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvAlertSum_event_code_Caption() As String
            Get
                Return ResourceManager.GetString("9365E8EEF714DA96283FD11CC1DF9E62", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvAlertSum_event_name_Caption() As String
            Get
                Return ResourceManager.GetString("B962CB17BE6C4E537305AA377CC85C44", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvAlertSum_update_datetime_Caption() As String
            Get
                Return ResourceManager.GetString("4690B719F44541821B0A0C5C46C7117C", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvEmail_email_Caption() As String
            Get
                Return ResourceManager.GetString("9CB4C88416ADE41F31E79A695B231387", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvEmail_GroupPanelText() As String
            Get
                Return ResourceManager.GetString("F36FEACCB134AC26280261EB701875DB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvEmail_user_id_Caption() As String
            Get
                Return ResourceManager.GetString("9C147A06968B3D896160ECCAC9A81CD9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvItem_id_Caption() As String
            Get
                Return ResourceManager.GetString("5BFBA9197C427E05491C8680D03083C4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvItem_item_reorder_level_Caption() As String
            Get
                Return ResourceManager.GetString("FFCEBCFC4E51944EDCEE09DA7B99A0C7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_gvItem_item_shelf_life_Caption() As String
            Get
                Return ResourceManager.GetString("DE68F98BABAE55E17FE86FAF458F6890", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_LayoutControlItem1_Text() As String
            Get
                Return ResourceManager.GetString("4BFCBB300352BACE0DDE08FA0FF34320", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_lygEmail_Text() As String
            Get
                Return ResourceManager.GetString("066BA0F5638D03720C69472D03A3F40A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmAlertModule_lygItem_Text() As String
            Get
                Return ResourceManager.GetString("87775B70BF830ACA74C35BA1CD1D6DF6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmBrowseNetworkPlace_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("1EECA0547E6C77D6D1D64D62C89B65B5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmBrowseNetworkPlace_lblCurrentWkstn_Text() As String
            Get
                Return ResourceManager.GetString("2FC37A57E020B207C7A73FE35E28ECA3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_cmdDontSend_Text() As String
            Get
                Return ResourceManager.GetString("EFE6BBF40D99FA5FE9370F88250B92E6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_cmdSendByEmail_Text() As String
            Get
                Return ResourceManager.GetString("A11D6AC3C07E1256D9C053053281013D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_cmdSendNow_Text() As String
            Get
                Return ResourceManager.GetString("324DCE8FCA28DDD5DD54107E0CFA5E10", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_LabelControl1_Text() As String
            Get
                Return ResourceManager.GetString("DBA53781AC72E9C470ADEA105FB05D1E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_LabelControl2_Text() As String
            Get
                Return ResourceManager.GetString("ADBAEA6831FFEE78936CAC9A5F1D5D3B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_LabelControl3_Text() As String
            Get
                Return ResourceManager.GetString("B0CE74DDD3F1E93266987EEBF7564296", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_frmCallBack_lblGenInfo_Text() As String
            Get
                Return ResourceManager.GetString("B67B5CE37AD4E3F9C5BE23A56602DCB8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmChangeGridName_purchase_Text() As String
            Get
                Return ResourceManager.GetString("84F1668910E1095624ECF40A70C812C3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmChangeGridName_selling_Text() As String
            Get
                Return ResourceManager.GetString("4F29C00C4070916630CB699ADA0DE7A3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_cmdBack_Text() As String
            Get
                Return ResourceManager.GetString("19F21C7932793D869F0474715301BE13", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_cmdCancel_Finish_Text() As String
            Get
                Return ResourceManager.GetString("9CD288B9DB2F4E8ACEADD518AE5BB386", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_cmdPrint_email_Text() As String
            Get
                Return ResourceManager.GetString("48455E0F45EB6C8C561DA856A0478A71", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_lblTitle_Activation_By_Email_Text() As String
            Get
                Return ResourceManager.GetString("0AE97B73612758D7908C6A57F7B8AC66", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property String_FrmCheckProductActivation_lblTitle_Activation_By_Fax_Text() As String
            Get
                Return ResourceManager.GetString("3DD088465B056FE63179CE6F56A61420", resourceCulture)
            End Get
        End Property
    End Module
End Namespace

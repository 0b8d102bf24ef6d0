' Sets the visible text of search, label-designer, password-reset, reconnect, progress,
' grid-naming, report-sending and alert forms from My.Resources strings. Each method takes one
' form and a b_rename flag. Window captions, buttons, labels and grid column captions are set
' unconditionally. Layout group and item captions are set only when b_rename is False, and some
' methods never read the flag. Keys prefixed COM are shared by several forms, so changing one
' changes every form that reads it. The larger forms end by passing their Controls collection to
' clsUpgradePadding.ChangeToParentOption, and every method returns True.
Partial Public Class clsChronosLocalization

#Region "localize form"

    ''' <summary>
    ''' Localizes the label designer: caption and command buttons first, then the layout captions,
    ''' each guarded separately by b_rename. Passing True leaves the form's existing layout captions
    ''' untouched. The method returns True with no other exit, and frm is never reassigned, so ByRef
    ''' does not change the caller's variable.
    ''' </summary>
    Protected Function localizeLabelDesignerFrm(ByRef frm As XtraFrmLabelDesigner, ByVal b_rename As Boolean) As Boolean
        '*frmLabelDesigner*
        frm.Text = My.Resources.String_XtraFrmLabelDesigner_Text
        frm.cmdSetPicture.Text = My.Resources.String_FrmLabelDesigner_cmdSetPicture_Text
        frm.cmdRemovePic.Text = My.Resources.String_FrmLabelDesigner_cmdRemovePic_Text
        ' These four buttons read shared COM "2" keys, the same keys other forms use for Save,
        ' Close and Clear-style actions, so editing one of these strings affects those forms too.
        frm.cmdClear.Text = My.Resources.String_COM_cmdClear2_Text
        frm.cmdPreview.Text = My.Resources.String_COM_cmdPreview2_Text
        frm.cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
        '*label group
        If Not b_rename Then frm.LayoutControlGroup6.Text = My.Resources.String_FrmLabelDesigner_LayoutControlGroup6_Text
        ' Every layout caption has its own single-line If on b_rename instead of one enclosing
        ' block. Any caption added to these groups needs the same guard, or it will be overwritten
        ' even when renaming is requested.
        If Not b_rename Then frm.LayoutControlItem16.Text = My.Resources.String_FrmLabelDesigner_LayoutControlItem16_Text
        If Not b_rename Then frm.LayoutControlItem19.Text = My.Resources.String_FrmLabelDesigner_LayoutControlItem19_Text
        If Not b_rename Then frm.LayoutControlItem20.Text = My.Resources.String_FrmLabelDesigner_LayoutControlItem20_Text
        If Not b_rename Then frm.LayoutControlItem18.Text = My.Resources.String_FrmLabelDesigner_LayoutControlItem18_Text
        If Not b_rename Then frm.LayoutControlItem17.Text = My.Resources.String_FrmLabelDesigner_LayoutControlItem17_Text
        '*label prop
        If Not b_rename Then frm.LayoutControlGroup5.Text = My.Resources.String_FrmLabelDesigner_LayoutControlGroup5_Text
        If Not b_rename Then frm.LayoutControlItem14.Text = My.Resources.String_FrmLabelDesigner_LayoutControlItem14_Text
        '*pic prop
        If Not b_rename Then frm.GroupTabPicProperties.Text = My.Resources.String_FrmLabelDesigner_GroupTabProperties_Text
        '*text prop
        If Not b_rename Then frm.PrintItemLookupEdititem.Text = My.Resources.String_FrmLabelDesigner_PrintItemLookupEdititem_Text
        If Not b_rename Then frm.txtFontSizeitem.Text = My.Resources.String_FrmLabelDesigner_txtFontSizeitem_Text
        If Not b_rename Then frm.NMCharLengthitem.Text = My.Resources.String_FrmLabelDesigner_NMCharLengthitem_Text
        If Not b_rename Then frm.cmbOrientationitem.Text = My.Resources.String_FrmLabelDesigner_cmbOrientationitem_Text
        If Not b_rename Then frm.FontTypeitem.Text = My.Resources.String_FrmLabelDesigner_FontTypeitem_Text
        If Not b_rename Then frm.MemoFreeTextitem.Text = My.Resources.String_FrmLabelDesigner_MemoFreeTextitem_Text
        ' GroupTabPicProperties already received a caption from a different key under the pic prop
        ' heading. This assignment runs later, so when b_rename is False this key's text is the
        ' one the tab keeps.
        If Not b_rename Then frm.GroupTabPicProperties.Text = My.Resources.String_FrmLabelDesigner_GroupTabPicProperties_Text
        ' Runs last, after every text assignment in the method, and receives the form's Controls
        ' collection. The same closing call ends the other search, advanced-search and alert
        ' methods, but not the small dialogs below.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function

    ''' <summary>
    ''' Search location dialog: the caption and three buttons are always set, and two groups and two
    ''' items are set only when b_rename is False.
    ''' </summary>
    Protected Function localizeSearchLocationFrm(ByRef frm As XtraFrmSearchLocation, ByVal b_rename As Boolean) As Boolean
        '*frmSearchLocation
        frm.Text = My.Resources.String_XtraFrmSearchLocation_Text
        ' The clear button is given the shared Reset text rather than a Clear string, so it reads
        ' like the reset buttons on other search forms.
        frm.cmdClear.Text = My.Resources.String_COM_cmdReset2_Text
        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        '*Tab Page Search Location
        If Not b_rename Then frm.LayoutControlGroup3.Text = My.Resources.String_FrmSearchLocation_LayoutControlGroup3_Text
        If Not b_rename Then frm.LayoutControlGroup2.Text = My.Resources.String_FrmSearchLocation_LayoutControlGroup2_Text
        ' Uses the shared keyword label, which the item search and common search dialogs also use
        ' for their keyword fields.
        If Not b_rename Then frm.LayoutControlItem3.Text = My.Resources.String_COM_lycKeyword_Text
        If Not b_rename Then frm.LayoutControlItem4.Text = My.Resources.String_FrmSearchLocation_LayoutControlItem4_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)

        Return True
    End Function

    ''' <summary>
    ''' Item search dialog: sets the radio buttons that select standard or advanced search, the four
    ''' buttons and the keyword tooltip unconditionally. It then sets each search tab's captions
    ''' only when b_rename is False.
    ''' </summary>
    Protected Function localizeSearchItemFrm(ByRef frm As XtraFrmSearchItem, ByVal b_rename As Boolean) As Boolean
        '*frmSearchItem
        frm.Text = My.Resources.String_XtraFrmSearchItem_Text
        frm.radAdvSearch.Text = My.Resources.String_FrmSearchItem_radAdvSearch_Text
        frm.radStdSearch.Text = My.Resources.String_FrmSearchItem_radStdSearch_Text

        frm.cmdSearch.Text = My.Resources.String_COM_cmdSearch2_Text
        frm.cmdReset.Text = My.Resources.String_COM_cmdReset_Text
        ' These buttons read the plain COM Accept, Cancel and Reset keys, not the "2" variants
        ' used by the location dialog. The two search dialogs can therefore show different wording
        ' for the same action.
        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel_Text

        ' The tooltip, like the buttons, ignores b_rename. Only layout captions depend on the
        ' flag.
        frm.txtKeyword.ToolTip = My.Resources.String_FrmSearchItem_txtKeyword_ToolTip

        '*Tab Adv search
        If Not b_rename Then frm.LayoutControlGroup4.Text = My.Resources.String_FrmSearchItem_LayoutControlGroup4_Text
        If Not b_rename Then frm.lycgAdvSearch.Text = My.Resources.String_FrmSearchItem_lycgAdvSearch_Text
        If Not b_rename Then frm.LayoutControlItem3.Text = My.Resources.String_FrmSearchItem_LayoutControlItem3_Text
        If Not b_rename Then frm.LayoutControlItem4.Text = My.Resources.String_FrmSearchItem_LayoutControlItem4_Text
        '*Tab std search
        If Not b_rename Then frm.lycgStdSearch.Text = My.Resources.String_FrmSearchItem_lycgStdSearch_Text
        If Not b_rename Then frm.LayoutControlItem10.Text = My.Resources.String_COM_lycKeyword_Text
        If Not b_rename Then frm.LayoutControlItem5.Text = My.Resources.String_FrmSearchItem_LayoutControlItem5_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)

        Return True

    End Function

    ''' <summary>
    ''' Password reset form: b_rename is never read, every assignment is unconditional and no
    ''' padding call follows. The user ID label and LabelControl10 and LabelControl9 take shared COM
    ''' keys. The title and LabelControl1 take form-specific keys.
    ''' </summary>
    Protected Function localizeResetPWFrm(ByRef frm As XtraFrmResetPW, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmResetPW_Text
        frm.lblTitle.Text = My.Resources.String_FrmResetPW_lblTitle_Text
        frm.LabelControl1.Text = My.Resources.String_FrmResetPW_LabelControl1_Text
        frm.LabelControl12.Text = My.Resources.String_COM_lblUserID_Text
        frm.LabelControl10.Text = My.Resources.String_COM_LabelControl10_Text
        frm.LabelControl9.Text = My.Resources.String_COM_LabelControl9_Text
        frm.cmdApplyNewPass.Text = My.Resources.String_FrmResetPW_cmdApplyNewPass_Text

        Return True
    End Function

    ''' <summary>
    ''' Reconnect dialog: sets only the caption, one label and the end-application button, and
    ''' ignores b_rename.
    ''' </summary>
    Protected Function localizeReconnectFrm(ByRef frm As XtraFrmReconnect, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmReconnect_Text
        frm.LabelControl1.Text = My.Resources.String_FrmReconnect_LabelControl1_Text
        frm.cmdEndApplication.Text = My.Resources.String_FrmReconnect_cmdEndApplication_Text
        Return True
    End Function

    ''' <summary>
    ''' Sets only lblInfo, and takes its text from a key named for the lookup form display, so the
    ''' progress window and that form share one string.
    ''' </summary>
    Protected Function localizeClsShowProgress(ByRef frm As ClsShowProgress, ByVal b_rename As Boolean) As Boolean
        frm.lblInfo.Text = My.Resources.String_FrmLookupFormDisplay_lblInfo_Text
        Return True
    End Function

    ''' <summary>
    ''' Column-rename dialog: caption, one field label and the Accept/Cancel pair. The field label
    ''' key is the same COM key used by the grid-rename dialog below, so both fields show the same
    ''' label.
    ''' </summary>
    Protected Function localizeEditColumnNameFrm(ByRef frm As XtraFrmEditColumnName, ByVal b_rename As Boolean) As Boolean
        'Edit Grid
        frm.Text = My.Resources.String_XtraFrmEditColumnName_Text
        frm.LayoutControlItem1.Text = My.Resources.String_COM_LayoutControlItem1_Text

        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        Return True
    End Function

    ''' <summary>
    ''' Common grid search dialog: the same shape as the rename dialogs, but its single field takes
    ''' the shared keyword label.
    ''' </summary>
    Protected Function localizeCommonSearchFrm(ByRef frm As XtraFrmCommonSearch, ByVal b_rename As Boolean) As Boolean
        'Search Grid
        frm.Text = My.Resources.String_XtraFrmCommonSearch_Text
        frm.LayoutControlItem1.Text = My.Resources.String_COM_lycKeyword_Text

        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        Return True
    End Function

    ''' <summary>
    ''' Grid-rename dialog: mirrors the column-rename method except for the window caption key.
    ''' Neither method reads b_rename or calls the padding routine.
    ''' </summary>
    Protected Function localizeChangeGridNameFrm(ByRef frm As XtraFrmChangeGridName, ByVal b_rename As Boolean) As Boolean
        'Change grid name
        frm.Text = My.Resources.String_XtraFrmChangeGridName_Text
        frm.LayoutControlItem1.Text = My.Resources.String_COM_LayoutControlItem1_Text

        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept2_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel2_Text
        Return True
    End Function

    ''' <summary>
    ''' Report-sending form: the caption and labels come from frmCallBack-keyed resources, and the
    ''' email button from the shared Email string. The method ignores b_rename.
    ''' </summary>
    Protected Function localizeCChronosReporter(ByRef frm As CChronosReporter, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtrafrmCallBack_Text
        frm.LabelControl3.Text = My.Resources.String_frmCallBack_LabelControl3_Text
        frm.lblGenInfo.Text = My.Resources.String_frmCallBack_lblGenInfo_Text
        frm.LabelControl2.Text = My.Resources.String_frmCallBack_LabelControl2_Text
        frm.LabelControl1.Text = My.Resources.String_frmCallBack_LabelControl1_Text
        frm.cmdSendByEmail.Text = My.Resources.String_COM_Email_Text
        frm.cmdDontSend.Text = My.Resources.String_frmCallBack_cmdDontSend_Text
        frm.cmdSendNow.Text = My.Resources.String_frmCallBack_cmdSendNow_Text
        Return True
    End Function

    ''' <summary>
    ''' Advanced search: the caption uses the shared AdvancedSearch key. When b_rename is False, the
    ''' item code, location code and serial number fields take COM labels, and the two groups take
    ''' form-specific ones.
    ''' </summary>
    Protected Function localizeAdvancedSearchFrm(ByRef frm As XtraFrmAdvancedSearch, ByVal b_rename As Boolean) As Boolean
        '*frmAdvancedSearch
        frm.Text = My.Resources.String_COM_AdvancedSearch_Text
        frm.cmdAccept.Text = My.Resources.String_COM_cmdAccept_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel_Text
        '*Tab1
        If Not b_rename Then frm.LayoutControlGroup3.Text = My.Resources.String_FrmAdvancedSearch_LayoutControlGroup3_Text
        If Not b_rename Then frm.LayoutControlItem1.Text = My.Resources.String_COM_lblItemCode_Text
        If Not b_rename Then frm.LayoutControlItem2.Text = My.Resources.String_COM_LocationCode_Text
        If Not b_rename Then frm.LayoutControlItem4.Text = My.Resources.String_COM_lycSerialNo_Text
        If Not b_rename Then frm.LayoutControlGroup4.Text = My.Resources.String_FrmAdvancedSearch_LayoutControlGroup4_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)

        Return True
    End Function


#Region "Alert Modular"

    ''' <summary>
    ''' Alert module: grid columns are captioned through their Caption property and buttons through
    ''' Text, all unconditionally. Only the three layout captions at the end depend on b_rename.
    ''' </summary>
    Protected Function localizeAlertModuleFrm(ByRef frm As XtraFrmAlertModule, ByVal b_rename As Boolean) As Boolean
        '*frmAlertModule
        frm.Text = My.Resources.String_XtraFrmAlertModule_Text
        frm.dpnl.Text = My.Resources.String_COM_AlertEventsSummary_Text
        frm.check.Caption = My.Resources.String_FrmAlertModule_gvAlertSum_activate_Caption
        ' String_alert_id is also used for alert_id and GridColumn13 in the message viewer, so all
        ' alert ID columns show the same header.
        frm.alert_id.Caption = My.Resources.String_alert_id
        frm.event_code.Caption = My.Resources.String_FrmAlertModule_gvAlertSum_event_code_Caption
        frm.event_name.Caption = My.Resources.String_FrmAlertModule_gvAlertSum_event_name_Caption
        frm.creator_user.Caption = My.Resources.String_FrmAlertModule_gvAlertSum_creator_user_Caption
        frm.update_datetime.Caption = My.Resources.String_FrmAlertModule_gvAlertSum_update_datetime_Caption
        frm.cmdDeleteEvent.Text = My.Resources.String_FrmAlertModule_cmdDeleteEvent_Text
        frm.cmdAddAlert.Text = My.Resources.String_FrmAlertModule_cmdAddAlert_Text
        frm.item_id.Caption = My.Resources.String_FrmAlertModule_gvItem_id_Caption
        frm.item_code.Caption = My.Resources.String_COM_item_code_Text

        frm.item_desc.Caption = My.Resources.String_COM_gv_item_desc_Caption
        frm.uom.Caption = My.Resources.String_COM_gv_uom_Caption

        ' Max and min levels read COM keys, while reorder level reads a gv-prefixed key. The
        ' message viewer captions its matching columns from the same three keys.
        frm.item_max_level.Caption = My.Resources.String_COM_MaxLevel_Text
        frm.item_reorder_level.Caption = My.Resources.String_COM_gv_item_reorder_level_Caption
        frm.item_min_level.Caption = My.Resources.String_COM_MinLevel_Text

        frm.item_shelf_life.Caption = My.Resources.String_FrmAlertModule_gvItem_item_shelf_life_Caption

        frm.user_id.Caption = My.Resources.String_FrmAlertModule_gvEmail_user_id_Caption
        frm.email.Caption = My.Resources.String_FrmAlertModule_gvEmail_email_Caption
        frm.cmdConfig.Text = My.Resources.String_FrmAlertModule_cmdConfig_Text
        frm.cmdDelete.Text = My.Resources.String_FrmAlertModule_cmdDelete_Text
        frm.cmdAddress.Text = My.Resources.String_FrmAlertModule_cmdAddress_Text
        frm.cmdAddItem.Text = My.Resources.String_COM_cmdAddItem_Text

        ' Save and Close use the same shared "2" keys as the label designer buttons.
        frm.cmdSave.Text = My.Resources.String_COM_cmdSave2_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
        '*Tab
        If Not b_rename Then frm.LayoutControlItem1.Text = My.Resources.String_FrmAlertModule_LayoutControlItem1_Text
        If Not b_rename Then frm.lygEmail.Text = My.Resources.String_FrmAlertModule_lygEmail_Text
        If Not b_rename Then frm.lygItem.Text = My.Resources.String_FrmAlertModule_lygItem_Text
        clsUpgradePadding.ChangeToParentOption(frm.Controls)

        Return True
    End Function

    ''' <summary>
    ''' Alert message viewer: three tabs, each with its own grid columns. Tab headers 2 and 3 and
    ''' the shelf-life and reserve group panels use the same two COM keys, so each tab title matches
    ''' its grid's group panel text.
    ''' </summary>
    Protected Function localizeAlertMessageViewerFrm(ByRef frm As XtraFrmAlertMessageViewer, ByVal b_rename As Boolean) As Boolean
        '*frmAlertMessageViewer
        frm.Text = My.Resources.String_XtraFrmAlertMessageViewer_Text
        '*Tab
        frm.XtraTabPage1.Text = My.Resources.String_FrmAlertMessageViewer_tc_XtraTabPage1_Text
        frm.XtraTabPage2.Text = My.Resources.String_COM_Item_Shelf_Life_Text
        frm.XtraTabPage3.Text = My.Resources.String_COM_Item_Locked_Text

        '*Tab Message
        frm.gvInv.GroupPanelText = My.Resources.String_FrmAlertMessageViewer_gvInv_GroupPanelText
        ' Message, expiry and locked sections each repeat the id, event code, event description
        ' and trigger time captions from the gvInv keys. One edit to any of those keys changes all
        ' three sections.
        frm.msg_id.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_id_Caption
        frm.alert_id.Caption = My.Resources.String_alert_id
        frm.event_code.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_event_code_Caption
        frm.event_desc.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_event_desc_Caption

        frm.item_code.Caption = My.Resources.String_COM_item_code_Text
        frm.item_desc.Caption = My.Resources.String_COM_gv_item_desc_Caption
        frm.uom.Caption = My.Resources.String_COM_gv_uom_Caption

        frm.item_max_level.Caption = My.Resources.String_COM_MaxLevel_Text
        frm.item_min_level.Caption = My.Resources.String_COM_MinLevel_Text
        frm.item_reorder_level.Caption = My.Resources.String_COM_gv_item_reorder_level_Caption


        frm.current_qty.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_current_qty_Caption

        ' Trigger time is set here and again for GridColumn24 and GridColumn25, all from one key.
        frm.trigger_datetime.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_trigger_datetime_Caption
        '*Tab Expire
        frm.shlf_msg_id.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_id_Caption
        ' GridColumn numbers do not run in the order the columns are assigned; GridColumn1 and
        ' GridColumn24 belong to this expiry group, and GridColumn12, 13, 23 and 25 to the locked
        ' group below.
        frm.GridColumn3.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_event_code_Caption
        frm.GridColumn4.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_event_desc_Caption
        frm.GridColumn5.Caption = My.Resources.String_COM_item_code_Text
        frm.GridColumn6.Caption = My.Resources.String_COM_gv_item_desc_Caption
        frm.GridColumn7.Caption = My.Resources.String_COM_gv_serial_no_Caption
        frm.GridColumn8.Caption = My.Resources.String_COM_gv_Qty_Caption
        frm.GridColumn9.Caption = My.Resources.String_COM_gv_uom_Caption
        frm.GridColumn10.Caption = My.Resources.String_COM_Location_Text
        frm.GridColumn11.Caption = My.Resources.String_COM_gv_expiry_date_Caption
        ' Balance shelf life is the only caption in this group drawn from a gvShelfLife key; the
        ' others reuse gvInv or COM keys.
        frm.GridColumn1.Caption = My.Resources.String_FrmAlertMessageViewer_gvShelfLife_balance_shelflife_Caption
        frm.GridColumn24.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_trigger_datetime_Caption
        '*Tab Locket
        frm.GridColumn14.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_event_code_Caption
        frm.GridColumn15.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_event_desc_Caption
        frm.GridColumn16.Caption = My.Resources.String_COM_item_code_Text
        frm.GridColumn17.Caption = My.Resources.String_COM_gv_item_desc_Caption
        frm.GridColumn18.Caption = My.Resources.String_COM_gv_serial_no_Caption
        ' The locked group uses the lock quantity key here, while the expiry group's quantity
        ' column uses the generic Qty key.
        frm.GridColumn19.Caption = My.Resources.String_COM_gv_lock_qty_Caption
        frm.GridColumn20.Caption = My.Resources.String_COM_gv_uom_Caption
        frm.GridColumn21.Caption = My.Resources.String_COM_Location_Text
        frm.GridColumn22.Caption = My.Resources.String_FrmAlertMessageViewer_gvItemReserve_reserve_date_Caption
        frm.GridColumn12.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_id_Caption
        frm.GridColumn13.Caption = My.Resources.String_alert_id
        ' Duration and reserve date both come from gvItemReserve keys, which no other method in
        ' this class reads.
        frm.GridColumn23.Caption = My.Resources.String_FrmAlertMessageViewer_gvItemReserve_duration_Caption
        frm.GridColumn25.Caption = My.Resources.String_FrmAlertMessageViewer_gvInv_trigger_datetime_Caption

        frm.gvShelfLife.GroupPanelText = My.Resources.String_COM_Item_Shelf_Life_Text
        ' Matches the tab 3 header set earlier from the same key.
        frm.gvItemReserve.GroupPanelText = My.Resources.String_COM_Item_Locked_Text

        frm.cmdDelete.Text = My.Resources.String_COM_cmdDelete_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose2_Text
        '*LayoutControlItem
        If Not b_rename Then frm.LayoutControlItem1.Text = My.Resources.String_FrmAlertMessageViewer_LayoutControlItem1_Text

        ' Called only after all tab, column and button texts are in place, like the other closing
        ' padding calls.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        ' The viewer's single b_rename-dependent caption is LayoutControlItem1, and the result is
        ' True regardless of the flag.
        Return True
    End Function

#End Region

#End Region


End Class

' Fills the captions of setup, data-task, import/export, backup, restore, report-design and
' smaller dialog forms and user controls with strings from the project's resources. Each Protected
' function takes one form or user control, writes resource strings into its Text, Caption or
' Description properties, and returns True. Strings with the COM prefix are shared by several
' forms, so the same button reads the same everywhere. Only localizeRptDesignFrm reads the
' b_rename flag; the other functions ignore it. Every line reads a designer control through frm,
' so the form must be fully built before it is passed in.
Imports Chronos.EStockCard.My.Resources
Imports DevExpress.XtraLayout

Partial Public Class clsChronosLocalization

    ''' <summary>
    ''' The result is always True and frm is never reassigned, so passing it ByRef leaves the
    ''' caller's reference as it was.
    ''' </summary>
    Protected Function localizeBrowseForSQLServerFrm(ByRef frm As CBrowseForSQLServer, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_CBrowseForSQLServer_Text
        frm.XtraTabPageLocalServer.Text = String_CBrowseForSQLServer_XtraTabControlBrowseServer_XtraTabPageLocalServer_Text
        frm.XtraTabPageNetworkServer.Text = String_CBrowseForSQLServer_XtraTabControlBrowseServer_XtraTabPageNetworkServer_Text
        frm.LabelControl1.Text = String_CBrowseForSQLServer_LabelControl1_Text
        ' The dialog buttons here use the COM strings with the 2 suffix, while the import and
        ' export wizards use the unsuffixed ones, so check which variant a form already uses
        ' before swapping one for another.
        frm.cmdCancel.Text = String_COM_cmdCancel2_Text
        frm.cmdOK.Text = String_COM_cmdOK2_Text
        Return True
    End Function
    ''' <summary>
    ''' Same pattern for the network-place browser: the form title, one label, the Select and Cancel
    ''' buttons and the current-workstation label.
    ''' </summary>
    Protected Function localizeBrowseNetworkPlaceFrm(ByRef frm As XtrafrmBrowseNetworkPlace, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtrafrmBrowseNetworkPlace_Text
        frm.LabelControl1.Text = String_frmBrowseNetworkPlace_LabelControl1_Text
        frm.cmdSelect.Text = String_COM_cmdSelect_Text
        frm.cmdCancel.Text = String_COM_cmdCancel2_Text
        frm.lblCurrentWkstn.Text = String_frmBrowseNetworkPlace_lblCurrentWkstn_Text
        Return True
    End Function
    ''' <summary>
    ''' Only the form title and the Back button get text here; any other control on this form keeps
    ''' its designer caption.
    ''' </summary>
    Protected Function localizeDataTaskFrm(ByRef frm As XtraFrmDataTask, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmDataTask_Text
        frm.cmdBack.Text = String_COM_cmdBack2_Text

        Return True
    End Function
    ''' <summary>
    ''' The OK and Cancel buttons share the same 2-suffixed COM strings used by the SQL Server
    ''' browser dialog.
    ''' </summary>
    Protected Function localizeEnterReportNameFrm(ByRef frm As XtraFrmEnterReportName, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmEnterReportName_Text
        frm.cmdCancel.Text = String_COM_cmdCancel2_Text
        frm.cmdOK.Text = String_COM_cmdOK2_Text
        frm.LabelControl1.Text = String_FrmEnterReportName_LabelControl1_Text
        Return True
    End Function
    ''' <summary>
    ''' Export wizard: the setting group, check boxes, delimiter and path labels, and the Back,
    ''' Next, Finish and Cancel buttons. The labels that are shared with the import wizard come from
    ''' COM strings.
    ''' </summary>
    Protected Function localizeExportFrm(ByRef frm As XtraFrmExport, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmExport_Text
        frm.gcSetting.Text = String_FrmExport_gcSetting_Text
        frm.chkActive.Text = String_FrmExport_chkActive_Text
        frm.chkHeader.Text = String_FrmExport_chkHeader_Text
        frm.chkVoid.Text = String_FrmExport_chkVoid_Text
        frm.chkAll.Text = String_COM_chkAll_Text
        frm.lblDelimiter.Text = String_COM_lblDelimiter_Text
        frm.lblBanner.Text = String_FrmExport_lblBanner_Text
        frm.lblExportPath.Text = String_FrmExport_lblExportPath_Text
        frm.cmdBrowse.Text = String_COM_cmdBrowse_Text
        frm.chkAll.Text = String_COM_chkAll_Text
        ' The wizard navigation buttons take the unsuffixed COM strings. These are different
        ' resource entries from the 2-suffixed ones used by the plain dialogs.
        frm.cmdBack.Text = String_COM_cmdBack_Text
        frm.cmdFinish.Text = String_COM_cmdFinish_Text
        frm.cmdCancel.Text = String_COM_cmdCancel_Text
        frm.cmdNext.Text = String_COM_cmdNext_Text
        frm.LabelControl1.Text = String_FrmExport_LabelControl1_Text
        frm.LabelControl3.Text = String_FrmExport_LabelControl3_Text
        frm.LabelControl4.Text = String_FrmExport_LabelControl4_Text
        frm.LabelControl5.Text = String_FrmExport_LabelControl5_Text
        Return True
    End Function

    ''' <summary>
    ''' Import wizard: it has the same shared labels as the export wizard plus nine numbered labels,
    ''' an error-file option and a Map button, each with its own FrmImport resource string.
    ''' </summary>
    Protected Function localizeImportFrm(ByRef frm As XtraFrmImport, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmImport_Text
        frm.lblBanner.Text = String_FrmImport_lblBanner_Text
        frm.LabelControl1.Text = String_FrmImport_LabelControl1_Text
        frm.LabelControl2.Text = String_FrmImport_LabelControl2_Text
        frm.LabelControl3.Text = String_FrmImport_LabelControl3_Text
        frm.LabelControl4.Text = String_FrmImport_LabelControl4_Text
        frm.LabelControl5.Text = String_FrmImport_LabelControl5_Text
        frm.LabelControl6.Text = String_FrmImport_LabelControl6_Text
        frm.LabelControl7.Text = String_FrmImport_LabelControl7_Text
        frm.LabelControl8.Text = String_FrmImport_LabelControl8_Text
        frm.LabelControl9.Text = String_FrmImport_LabelControl9_Text
        frm.chkAll.Text = String_COM_chkAll_Text
        frm.chkErrorFile.Text = String_FrmImport_chkErrorFile_Text
        frm.chkHeader.Text = String_FrmImport_chkHeader_Text
        frm.cmdBack.Text = String_COM_cmdBack_Text
        frm.cmdBrowse.Text = String_COM_cmdBrowse_Text
        frm.cmdCancel.Text = String_COM_cmdCancel_Text
        ' Both browse buttons on the import form get the same shared Browse caption.
        frm.cmdBrowseE.Text = String_COM_cmdBrowse_Text
        frm.cmdFinish.Text = String_COM_cmdFinish_Text
        frm.cmdMap.Text = String_FrmImport_cmdMap_Text
        frm.cmdNext.Text = String_COM_cmdNext_Text

        ' These two members get FrmImport strings of their own instead of shared COM ones.
        frm.cTableField.Text = String_FrmImport_cTableField_Text
        frm.cTextField.Text = String_FrmImport_cTextField_Text
        frm.gcSetting.Text = String_FrmImport_gcSetting_Text
        frm.lblDelimiter.Text = String_COM_lblDelimiter_Text
        frm.lblExportPath.Text = String_FrmImport_lblExportPath_Text
        Return True
    End Function

    ''' <summary>
    ''' Report design form: it sets the title and the seven action buttons on every call. The two
    ''' layout group captions are set only when b_rename is False.
    ''' </summary>
    Protected Function localizeRptDesignFrm(ByRef frm As XtraFrmRptDesign, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmRptDesign_Text
        frm.cmdClose.Text = String_COM_cmdClose_Text
        frm.cmdCopy.Text = String_COM_cmdCopy_Text
        frm.cmdModify.Text = String_COM_cmdModify_Text
        frm.cmdNew.Text = String_COM_cmdNew_Text
        frm.cmdPreview.Text = String_COM_cmdPreview_Text
        frm.cmdRemove.Text = String_COM_cmdRemove_Text
        frm.cmdSave.Text = String_COM_cmdSave_Text
        ' When b_rename is True the group captions keep whatever text they already have, so a
        ' caller can keep text that was set earlier. The two checks test the same flag and always
        ' behave the same way.
        If Not b_rename Then
            ' The layout group is cast to the DevExpress BaseLayoutItem type and its Text is set
            ' through that type.
            CType(frm.LayoutControlGroup2, BaseLayoutItem).Text = String_FrmRptDesign_LayoutControlGroup2_Text
        End If
        If Not b_rename Then
            CType(frm.LayoutControlGroup3, BaseLayoutItem).Text = String_FrmRptDesign_LayoutControlGroup3_Text
        End If

        ' This runs only after all captions are set, and it receives the form's top-level Controls
        ' collection. No other function in this class makes this call.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function
    ''' <summary>
    ''' First-run setup form: its password label reuses the shared password string instead of a
    ''' form-specific one.
    ''' </summary>
    Protected Function localizeSetupforFirstFrm(ByRef frm As XtraFrmSetupforFirst, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmSetupforFirst_Text
        frm.gbsetup.Text = String_FrmSetupforFirst_gbsetup_Text
        frm.LabelControl1.Text = String_FrmSetupforFirst_LabelControl1_Text
        frm.LabelControl2.Text = String_FrmSetupforFirst_LabelControl2_Text
        frm.LabelControl3.Text = String_FrmSetupforFirst_LabelControl3_Text
        frm.LabelControl4.Text = String_COM_lblPasword_Text
        frm.cmdConnect.Text = String_FrmSetupforFirst_cmdConnect_Text
        frm.cmdCancel.Text = String_COM_cmdCancel2_Text

        Return True
    End Function
    ''' <summary>
    ''' System settings form: it covers the tab pages, five group boxes, the IN and OUT operation
    ''' options, the copy labels and the hit-rank reset section. The comments below follow that same
    ''' grouping.
    ''' </summary>
    Protected Function localizeSystemSettingFrm(ByRef frm As XtraFrmSystemSetting, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmSystemSetting_Text
        frm.XtraTabPage1.Text = String_FrmSystemSetting_XtraTabPage1_Text
        frm.XtraTabPageMaintenance.Text = String_FrmSystemSetting_XtraTabPageMaintenance_Text
        frm.GroupBox1.Text = String_FrmSystemSetting_GroupBox1_Text
        frm.GroupBox2.Text = String_FrmSystemSetting_GroupBox2_Text
        frm.GroupBox3.Text = String_FrmSystemSetting_GroupBox3_Text
        frm.GroupBox4.Text = String_FrmSystemSetting_GroupBox4_Text
        frm.GroupBox5.Text = String_FrmSystemSetting_GroupBox5_Text
        'IN operation
        frm.LblINCommon.Text = String_FrmSystemSetting_LblINCommon_Text
        frm.lblSelLanguage.Text = String_FrmSystemSetting_lblSelLanguage_Text
        frm.chkEnableAutoUpdateItem.Text = String_FrmSystemSetting_chkEnableAutoUpdateItem_Text
        frm.chkenablePrinttagIN.Text = String_FrmSystemSetting_chkenablePrinttagIN_Text
        frm.lblDefaultINOperation.Text = String_FrmSystemSetting_lblDefaultINOperation_Text
        frm.LabelControl2.Text = String_FrmSystemSetting_LabelControl2_Text
        frm.chkAutoPrintTagOUT.Text = String_FrmSystemSetting_chkAutoPrintTagOUT_Text
        frm.chkBlockUserRetrieveIfNotFollowRule.Text = String_FrmSystemSetting_chkBlockUserRetrieveIfNotFollowRule_Text
        frm.chkPromptUserIfNotRetrieveFollowRule.Text = String_FrmSystemSetting_chkPromptUserIfNotRetrieveFollowRule_Text
        ' The caption goes on the first editor button, index 0. This assumes the designer gave the
        ' editor at least one button; without one the indexed access throws.
        frm.btnChangeINOperationTask.Properties.Buttons.Item(0).Caption = String_COM_btnChange_Properties_Buttons_Caption
        'out operation
        frm.LabelControl1.Text = String_FrmSystemSetting_LabelControl1_Text
        frm.chkEnableUOMConversion.Text = String_FrmSystemSetting_chkEnableUOMConversion_Text
        frm.Label4.Text = String_FrmSystemSetting_Label4_Text
        frm.rdUseCustomCat.Text = String_FrmSystemSetting_rdUseCustomCat_Text
        frm.rdUseGeneral.Text = String_FrmSystemSetting_rdUseGeneral_Text

        ' The Close and Save buttons here use the 2-suffixed COM strings, unlike the report design
        ' form, which uses the unsuffixed Close and Save.
        frm.cmdClose.Text = String_COM_cmdClose2_Text
        frm.cmdSave.Text = String_COM_cmdSave2_Text
        frm.LabelControl4.Text = String_FrmSystemSetting_LabelControl4_Text
        ' The numbered labels do not map to copy ordinals in order. LabelControl10 gets 1st, 12
        ' gets 3rd, 14 gets 5th, 16 gets 7th, 18 gets 8th, 20 gets 6th, 22 gets 4th and 24 gets
        ' 2nd. When editing, keep each pair as written rather than renumbering them in sequence.
        frm.LabelControl10.Text = String_COM_lbl1stCopy_Text
        frm.LabelControl12.Text = String_COM_lbl3rdCopy_Text
        frm.LabelControl14.Text = String_COM_lbl5thCopy_Text
        frm.LabelControl16.Text = String_COM_lbl7thCopy_Text
        frm.LabelControl18.Text = String_COM_lbl8thCopy_Text
        frm.LabelControl20.Text = String_COM_lbl6thCopy_Text
        frm.LabelControl22.Text = String_COM_lbl4thCopy_Text
        frm.LabelControl24.Text = String_COM_lbl2ndCopy_Text

        ' Hit-rank reset section: the group box, two labels, the reset button and the reset-date
        ' label.
        frm.GroupBoxResetHitRank.Text = String_FrmSystemSetting_GroupBoxResetHitRank_Text
        frm.LabelControl26.Text = String_FrmSystemSetting_LabelControl26_Text
        frm.LabelControl27.Text = String_FrmSystemSetting_LabelControl27_Text
        frm.cmdResetHitRank.Text = String_FrmSystemSetting_cmdResetHitRank_Text
        frm.lblResetDate.Text = String_FrmSystemSetting_lblResetDate_Text

        Return True
    End Function
    ''' <summary>
    ''' The parameter is a user control, so there is no window title to set, only its banner, group
    ''' caption and first editor button.
    ''' </summary>
    Protected Function localizeUserCtrlBackupNow(ByRef frm As XtraUserCtrlBackupNow, ByVal b_rename As Boolean) As Boolean
        frm.lblBanner.Text = String_UserCtrlBackupNow_lblBanner_Text
        frm.GCBackupDirectory.Text = String_UserCtrlBackupNow_GCBackupDirectory_Text
        frm.txtDestDirectory.Properties.Buttons.Item(0).Caption = String_COM_btnChange_Properties_Buttons_Caption
        Return True
    End Function
    ''' <summary>
    ''' Backup settings control: the backup directory label is the shared COM string, which the
    ''' restore control reuses.
    ''' </summary>
    Protected Function localizeUserCtrlBackupSetting(ByRef frm As XtraUserCtrlBackupSetting, ByVal b_rename As Boolean) As Boolean
        frm.lblBanner.Text = String_UserCtrlBackupSetting_lblBanner_Text
        frm.lblBackupDir.Text = String_COM_lblBackupDir_Text
        frm.lblBackupPlan.Text = String_UserCtrlBackupSetting_lblBackupPlan_Text
        frm.txtBackupDirectory.Properties.Buttons.Item(0).Caption = String_COM_btnChange_Properties_Buttons_Caption
        ' The radio group items are addressed by position 0 to 2, so the Item0 to Item2 resources
        ' must stay in the same order as the designer items. A group with fewer than three items
        ' throws here.
        frm.RDBackupPlan.Properties.Items(0).Description = String_UserCtrlBackupSetting_RDBackupPlan_Item0_Desc
        frm.RDBackupPlan.Properties.Items(1).Description = String_UserCtrlBackupSetting_RDBackupPlan_Item1_Desc
        frm.RDBackupPlan.Properties.Items(2).Description = String_UserCtrlBackupSetting_RDBackupPlan_Item2_Desc
        Return True
    End Function
    ''' <summary>
    ''' Archive settings control: it gets a banner and two labels.
    ''' </summary>
    Protected Function localizeUserCtrlDataArchiveSet(ByRef frm As XtraUserCtrlDataArchiveSet, ByVal b_rename As Boolean) As Boolean
        frm.lblBanner.Text = String_UserCtrlDataArchiveSet_lblBanner_Text
        frm.LabelControl1.Text = String_UserCtrlDataArchiveSet_LabelControl1_Text
        frm.LabelControl2.Text = String_UserCtrlDataArchiveSet_LabelControl2_Text
        Return True
    End Function
    Protected Function localizeUserCtrlDataTaskStep1(ByRef frm As XtraUserCtrlDataTaskStep1, ByVal b_rename As Boolean) As Boolean
        frm.lblBanner.Text = String_UserCtrlDataTaskStep1_lblBanner_Text
        ' The task-selection radio group must have at least four items, and each resource string
        ' goes to the item at the matching index.
        frm.RGtaskSelect.Properties.Items(0).Description = String_UserCtrlDataTaskStep1_RGtaskSelect_Item0_Desc
        frm.RGtaskSelect.Properties.Items(1).Description = String_UserCtrlDataTaskStep1_RGtaskSelect_Item1_Desc
        frm.RGtaskSelect.Properties.Items(2).Description = String_UserCtrlDataTaskStep1_RGtaskSelect_Item2_Desc
        frm.RGtaskSelect.Properties.Items(3).Description = String_UserCtrlDataTaskStep1_RGtaskSelect_Item3_Desc

        Return True
    End Function
    ''' <summary>
    ''' Restore control: it shares the backup directory label and the change-button caption with the
    ''' backup settings control.
    ''' </summary>
    Protected Function localizeUserCtrlRestoreDatabase(ByRef frm As XtraUserCtrlRestoreDatabase, ByVal b_rename As Boolean) As Boolean
        frm.lblBanner.Text = String_UserCtrlRestoreDatabase_lblBanner_Text
        frm.GCBackupFileList.Text = String_UserCtrlRestoreDatabase_GCBackupFileList_Text
        frm.lblBackupDir.Text = String_COM_lblBackupDir_Text
        frm.lblBackupPlan.Text = String_UserCtrlRestoreDatabase_lblBackupPlan_Text
        frm.txtBackupDirectory.Properties.Buttons.Item(0).Caption = String_COM_btnChange_Properties_Buttons_Caption
        ' The list columns are indexed from zero but the resource names count from one, so column
        ' 0 gets ColumnHeader1, column 1 gets ColumnHeader2 and column 2 gets ColumnHeader3.
        frm.lvFileBackup.Columns(0).Text = String_UserCtrlRestoreDatabase_ColumnHeader1_Text
        frm.lvFileBackup.Columns(1).Text = String_UserCtrlRestoreDatabase_ColumnHeader2_Text
        frm.lvFileBackup.Columns(2).Text = String_UserCtrlRestoreDatabase_ColumnHeader3_Text
        Return True
    End Function
    ''' <summary>
    ''' About form: eight numbered labels, set in no particular order, and the shared unsuffixed
    ''' Close caption.
    ''' </summary>
    Protected Function localizeAboutFrm(ByRef frm As XtraFrmAbout, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmAbout_Text
        frm.LabelControl6.Text = String_FrmAbout_LabelControl6_Text
        frm.LabelControl5.Text = String_FrmAbout_LabelControl5_Text
        frm.LabelControl4.Text = String_FrmAbout_LabelControl4_Text
        frm.LabelControl8.Text = String_FrmAbout_LabelControl8_Text
        frm.LabelControl11.Text = String_FrmAbout_LabelControl11_Text
        frm.LabelControl2.Text = String_FrmAbout_LabelControl2_Text
        frm.LabelControl3.Text = String_FrmAbout_LabelControl3_Text
        frm.LabelControl1.Text = String_FrmAbout_LabelControl1_Text
        frm.cmdClose.Text = String_COM_cmdClose_Text
        Return True
    End Function
    ''' <summary>
    ''' The remark label is set before the window title; the two assignments do not depend on each
    ''' other, so their order does not matter.
    ''' </summary>
    Protected Function localizeQuestionFrm(ByRef frm As XtraFrmQuestion, ByVal b_rename As Boolean) As Boolean
        frm.lblRemark.Text = String_FrmQuestion_lblRemark_Text
        frm.Text = String_XtraFrmQuestion_Text
        frm.cmdUpgrade.Text = String_FrmQuestion_cmdUpgrade_Text
        frm.cmdLater.Text = String_FrmQuestion_cmdLater_Text
        Return True
    End Function
    ''' <summary>
    ''' Stock-take lock form: the grid columns are localized through Caption rather than Text. The
    ''' serial number, lock quantity and unit-of-measure columns use shared COM strings, and the
    ''' item description and relock columns use strings of their own.
    ''' </summary>
    Protected Function localizeStockTakeLockFrm(ByRef frm As XtraFrmStockTakeLock, ByVal b_rename As Boolean) As Boolean
        frm.Text = String_XtraFrmStockTakeLock_Text
        frm.lblDesc1.Text = String_FrmStockTakeLock_lblDesc1_Text
        frm.lblDesc2.Text = String_FrmStockTakeLock_lblDesc2_Text
        frm.lblDesc3.Text = String_FrmStockTakeLock_lblDesc3_Text
        frm.chkRelock.Text = String_FrmStockTakeLock_chkRelock_Text
        frm.cmdClose.Text = String_COM_cmdClose2_Text
        frm.gcolSerialNo.Caption = String_COM_gv_serial_no_Caption
        frm.gcolItemDesc.Caption = String_FrmStockTakeLock_gvStockTakeLock_item_desc_Caption
        frm.gcolReLock.Caption = String_FrmStockTakeLock_gvStockTakeLock_relock_qty_Caption
        frm.gcolLockQty.Caption = String_COM_gv_lock_qty_Caption
        frm.gcolUOM.Caption = String_COM_gv_uom_Caption
        Return True
    End Function
End Class

' Applies translated captions from the project's resource strings to one form, user control or
' helper object chosen at construction, then switches the DevExpress component localizers. The
' constructor stores the target and a rename flag. Localize is the only entry point: it tests the
' target's runtime type against a chain of branches and calls the matching per-screen method,
' which writes Text, ToolTip, group-panel or customization captions from My.Resources. The rename
' flag is passed to each per-screen method; where it is True, the layout-control captions it
' guards are left as they are, while buttons, labels and checkboxes still get resource text.
' Nothing at all is changed when the language setting is "English".
Imports System.Resources
Imports DevExpress.XtraLayout.Localization
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraBars.Localization
Imports DevExpress.XtraPivotGrid.Localization
Imports DevExpress.XtraPrinting.Localization
Imports DevExpress.XtraScheduler.Localization
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.Localization
Partial Public Class clsChronosLocalization
    ''' <summary>
    ''' The object whose captions are translated. It is declared with no type, so it holds Object
    ''' and is only narrowed by the TypeOf tests in Localize before being handed to a typed
    ''' per-screen method.
    ''' </summary>
    Public frmLocalize
    ''' <summary>
    ''' When True, per-screen methods skip every assignment guarded by "If Not b_rename", so those
    ''' layout captions keep their current text. Unguarded assignments still run.
    ''' </summary>
    Public textRename As Boolean
    ''' <summary>
    ''' Only records the target and flag; no captions change until Localize is called, so callers
    ''' must call Localize once the target's controls have been created.
    ''' </summary>
    Sub New(ByVal frm As Object, ByVal b_rename As Boolean)
        frmLocalize = frm
        textRename = b_rename
    End Sub
    ''' <summary>
    ''' Dispatches on runtime type through an If/ElseIf chain. Only the first branch whose TypeOf
    ''' test succeeds runs, and TypeOf is also true for derived types. So where one listed type
    ''' inherits from another, the derived type must appear earlier in the chain or its own method
    ''' is never reached. A target that matches no branch gets no screen captions but still reaches
    ''' the DevExpress localizer assignments after End If.
    ''' </summary>
    Sub Localize()
        ' Compares against the exact setting value. Leaving here also skips the DevExpress
        ' localizer switch below, so those components keep whichever localizer was last made
        ' active.
        If My.Settings.language = "English" Then Exit Sub
        If TypeOf frmLocalize Is XtraFrmLogin Then
            LocalizeLoginFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmRetrieve Then
            localizeRetrieveFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmUpgrade Then
            localizeUpgradeFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmTryRemaining Then
            localizeTryRemainingFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmAlertConfiguration Then
            localizeAlertConfigurationFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is CBrowseForSQLServer Then
            localizeBrowseForSQLServerFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtrafrmBrowseNetworkPlace Then
            localizeBrowseNetworkPlaceFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmDataTask Then
            localizeDataTaskFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmEnterReportName Then
            localizeEnterReportNameFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmExport Then
            localizeExportFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmImport Then
            localizeImportFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmRptDesign Then
            localizeRptDesignFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmSetupforFirst Then
            localizeSetupforFirstFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmSystemSetting Then
            localizeSystemSettingFrm(frmLocalize, textRename)
        ElseIf Typeof frmLocalize is XtraUserCtrlBackupNow Then
            localizeUserCtrlBackupNow(frmLocalize, textRename)
        ElseIf Typeof frmLocalize is XtraUserCtrlBackupSetting Then
            localizeUserCtrlBackupSetting(frmLocalize, textRename)
        ElseIf Typeof frmLocalize is XtraUserCtrlDataArchiveSet Then
            localizeUserCtrlDataArchiveSet(frmLocalize, textRename)
        ElseIf Typeof frmLocalize is XtraUserCtrlDataTaskStep1 Then
            localizeUserCtrlDataTaskStep1(frmLocalize, textRename)
        ElseIf Typeof frmLocalize is XtraUserCtrlRestoreDatabase Then
            localizeUserCtrlRestoreDatabase(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmAbout Then
            localizeAboutFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmQuestion Then
            localizeQuestionFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStockTakeLock Then
            localizeStockTakeLockFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStockTake Then
            localizeStockTakeFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStkReserve Then
            localizeStkReserveFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStockRelease Then
            localizeStockReleaseFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraUserCtrlGeneralViewer Then
            localizeUserCtrlGeneralViewer(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmUserManager Then
            localizeUserManagerFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmSupplier Then
            localizeSupplierFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is ClsRenameLocationTab Then
            localizeRenameLocationTabCls(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmProductPrice Then
            localizeProductPriceFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmProduct Then
            localizeProductFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmLocationRackEditing Then
            localizeLocationRackEditingFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmLocationProperties Then
            localizeLocationPropertiesFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmLocationMaintenance Then
            localizeLocationMaintenanceFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmGeneralViewer Then
            localizeGeneralViewerFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmGeneralEditor Then
            localizeGeneralEditorFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmCustomer Then
            localizeCustomerFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmCompanyProfile Then
            localizeCompanyProfileFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmAddRemoveList Then
            localizeAddRemoveListFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmAddLocationCode Then
            localizeAddLocationCodeFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmAddCustomInfo Then
            localizeAddCustomInfoFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraUserctrlStkTake Then
            localizeUserctrlStkTake(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraUserCtrlMonthEnd Then
            localizeUserCtrlMonthEnd(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraUserctrlGC Then
            localizeaUserctrlGC(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraUserctrlAlertDetails Then
            localizeaUserctrlAlertDetails(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmReportSub Then
            localizeReportSubFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmNewSearchStock Then
            localizeSearchStockFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is CMultipleScan Then
            localizeCMultipleScan(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStorageAddInfoSetupScreen Then
            localizeStorageAddInfoSetupScreenFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStorageAddInfo Then
            localizeStorageAddInfoFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmStorage Then
            localizeStorageFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is ClsAssignDefaultOperationTask Then
            localizeClsAssignDefaultOperationTask(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmRetrieveAddInfo Then
            localizeRetrieveAddInfoFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmLabelSummary Then
            localizeLabelSummaryFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmLabelDesigner Then
            localizeLabelDesignerFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmSearchLocation Then
            localizeSearchLocationFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmSearchItem Then
            localizeSearchItemFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmResetPW Then
            localizeResetPWFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmReconnect Then
            localizeReconnectFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is ClsShowProgress Then
            localizeClsShowProgress(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmEditColumnName Then
            localizeEditColumnNameFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmCommonSearch Then
            localizeCommonSearchFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is XtraFrmChangeGridName Then
            localizeChangeGridNameFrm(frmLocalize, textRename)
        ElseIf TypeOf frmLocalize Is CChronosReporter Then
            localizeCChronosReporter(frmLocalize, textRename)
        ElseIf Typeof frmLocalize Is XtraFrmAdvancedSearch  Then
            localizeAdvancedSearchFrm(frmLocalize, textRename )
        ElseIf Typeof frmLocalize Is XtraFrmAlertModule  Then
            localizeAlertModuleFrm(frmLocalize, textRename )
        ElseIf Typeof frmLocalize Is XtraFrmAlertMessageViewer  Then
            localizeAlertMessageViewerFrm(frmLocalize, textRename )
        ElseIf Typeof frmLocalize Is XtraFrmAlertEvent  Then
            localizeAlertEventFrm(frmLocalize, textRename )
        ElseIf Typeof frmLocalize Is XtraFrmAlertAdressBook  Then
            localizeAlertAdressBookFrm(frmLocalize, textRename )
        ElseIf Typeof frmLocalize Is XtraFrmMain Then
            localizeMainFrm(frmLocalize, textRename)
        End If
        ' change devexpress control language
        LayoutLocalizer.Active = New XtraLayoutLocalizer()
        ' Each Active property is a shared, process-wide slot, so these assignments (and the
        ' layout one just above) affect every DevExpress layout, grid, bar, navbar, print preview,
        ' pivot grid, report and scheduler component, not only frmLocalize. Every Localize call
        ' that gets this far creates fresh localizer instances again.
        GridLocalizer.Active = New XtraGridLocalizer()
        BarLocalizer.Active = New XtraBarsLocalizer()
        NavBarLocalizer.Active = New XtraNavBarLocalizer()
        PreviewLocalizer.Active = New XtraPrintingLocalizer()
        PivotGridLocalizer.Active = New XtraPivotGridLocalizer()
        ReportLocalizer.Active = New XtraReportsLocalizer()
        DevExpress.XtraScheduler.Localization.SchedulerLocalizer.Active = New XtraSchedulerLocalizer
    End Sub

    ''' <summary>
    ''' Login screen: labels, buttons and the database-setup tooltip are set unconditionally, and
    ''' b_rename is not consulted. Both lblVersion and lblProductEdition receive the same
    ''' trial-period string, so any version or edition text has to be written after Localize runs or
    ''' it is replaced. Returns True with no failure path, and Localize ignores the result.
    ''' </summary>
    Protected Function LocalizeLoginFrm(ByRef frm As XtraFrmLogin, ByVal b_rename As Boolean) As Boolean
        frm.lblCompany.Text = My.Resources.String_FrmLogin_lblCompany_Text
        frm.cmdExit.Text = My.Resources.String_FrmLogin_cmdExit_Text
        frm.UsernameLabel.Text = My.Resources.String_FrmLogin_UsernameLabel_Text
        frm.PasswordLabel.Text = My.Resources.String_FrmLogin_PasswordLabel_Text
        frm.cmdExit.Text = My.Resources.String_FrmLogin_cmdExit_Text
        frm.cmdLogin.Text = My.Resources.String_FrmLogin_cmdLogin_Text
        frm.cmdBuyActivate.Text = My.Resources.String_FrmLogin_cmdBuyActivate_Text
        frm.cmdActivate.Text = My.Resources.String_FrmLogin_cmdActivate_Text
        frm.lblVersion.Text = My.Resources.String_Trial30days
        frm.lblProductEdition.Text = My.Resources.String_Trial30days
        frm.cmdHelp.Text = My.Resources.String_COM_cmdHelp_Text
        frm.cmdDbSetup.ToolTip = My.Resources.String_FrmLogin_cmdDbSetup_ToolTip
        Return True
    End Function
    ''' <summary>
    ''' Retrieve screen: buttons and the stock-result grid's group panel text are always translated.
    ''' The item-code caption and the two empty-space captions are translated only when b_rename is
    ''' False.
    ''' </summary>
    Protected Function localizeRetrieveFrm(ByRef frm As XtraFrmRetrieve, ByVal b_rename As Boolean) As Boolean
        frm.cmdAgain.Text = My.Resources.String_COM_cmdAgain2_Text
        frm.cmdPrintList.Text = My.Resources.String_COM_cmdPrintList_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose_Text
        frm.cmdSearch.Text = My.Resources.String_COM_cmdchronossearch_Text
        frm.cmdASearch.Text = My.Resources.String_FrmRetrieve_cmdASearch_Text
        frm.cmdConfirm.Text = My.Resources.String_COM_cmdConfirm_Text
        frm.cmdReprint.Text = My.Resources.String_COM_cmdReprint_Text
        frm.cmdAddInfo.Text = My.Resources.String_FrmRetrieve_cmdAddInfo_Text
        frm.GridViewStockResult.GroupPanelText = My.Resources.String_FrmRetrieve_GridViewStockResult_GroupPanelText
        If Not b_rename Then frm.LayoutControlItem17.Text = My.Resources.String_COM_lblItemCode_Text
        If Not b_rename Then frm.EmptySpaceItem6.Text = My.Resources.String_FrmRetrieve_EmptySpaceItem6_Text
        If Not b_rename Then frm.EmptySpaceItem7.Text = My.Resources.String_FrmRetrieve_EmptySpaceItem7_Text
        ' CustomizationFormText, the name shown in the layout customization window, is updated
        ' even when b_rename keeps the visible caption. After a rename the two texts can therefore
        ' differ.
        frm.EmptySpaceItem7.CustomizationFormText = My.Resources.String_FrmRetrieve_EmptySpaceItem7_Text
        ' Called after every caption is assigned and handed the form's top-level Controls
        ' collection, the same step used at the end of the alert-configuration method.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True 
    End Function
    ''' <summary>
    ''' Upgrade screen: the window title, both labels and the three buttons are replaced
    ''' unconditionally. There are no layout items here for b_rename to guard.
    ''' </summary>
    Protected Function localizeUpgradeFrm(ByRef frm As XtraFrmUpgrade, ByVal b_rename As Boolean) As Boolean
        frm.LabelControl1.Text = My.Resources.String_FrmUpgrade_LabelControl1_Text
        frm.lblTitle.Text = My.Resources.String_FrmUpgrade_lblTitle_Text
        frm.Text = My.Resources.String_XtraFrmUpgrade_Text
        frm.cmdActivate.Text = My.Resources.String_FrmUpgrade_cmdActivate_Text
        frm.cmdBuy.Text = My.Resources.String_COM_cmdBuy_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel_Text
        Return True
    End Function
    ''' <summary>
    ''' Trial-remaining screen: lblDay receives the same fixed trial string used on the login form.
    ''' Any actual remaining-day count must be written to lblDay after this call, or this assignment
    ''' overwrites it. The expired label and every button are always translated.
    ''' </summary>
    Protected Function localizeTryRemainingFrm(ByRef frm As XtraFrmTryRemaining, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmTryRemaining_Text
        frm.LabelControl2.Text = My.Resources.String_FrmTryRemaining_LabelControl2_Text
        frm.lblDay.Text = My.Resources.String_Trial30days
        frm.lblExpired.Text = My.Resources.String_FrmTryRemaining_lblExpired_Text
        frm.cmdActivate.Text = My.Resources.String_FrmTryRemaining_cmdActivate_Text
        frm.cmdHelp.Text = My.Resources.String_COM_cmdHelp_Text
        frm.cmdBuy.Text = My.Resources.String_COM_cmdBuy_Text
        frm.cmdCancel.Text = My.Resources.String_COM_cmdCancel_Text
        frm.cmdTry.Text = My.Resources.String_FrmTryRemaining_cmdTry_Text
        Return True
    End Function
    ''' <summary>
    ''' Alert-configuration screen: the title, the three checkboxes and the Close and Save buttons
    ''' are always translated. The two layout groups and the layout items below are translated only
    ''' when b_rename is False.
    ''' </summary>
    Protected Function localizeAlertConfigurationFrm(ByRef frm As XtraFrmAlertConfiguration, ByVal b_rename As Boolean) As Boolean
        frm.Text = My.Resources.String_XtraFrmAlertConfiguration_Text
        frm.chkDefault.Text = My.Resources.String_FrmAlertConfiguration_chkDefault_Text
        frm.chkEnableAlertEmail.Text = My.Resources.String_FrmAlertConfiguration_chkEnableAlertEmail_Text
        frm.chkEnableWorkstation.Text = My.Resources.String_FrmAlertConfiguration_chkEnableWorkstation_Text
        frm.cmdClose.Text = My.Resources.String_COM_cmdClose_Text
        frm.cmdSave.Text = My.Resources.String_COM_cmdSave_Text
        ' From here down each assignment is individually guarded. With b_rename True none of the
        ' group or item captions change, while the checkbox and button texts set above are still
        ' replaced.
        If Not b_rename Then frm.LayoutControlGroup2.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlGroup2_Text
        If Not b_rename Then frm.LayoutControlGroup3.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlGroup3_Text
        If Not b_rename Then frm.LayoutControlItem3.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem3_Text
        If Not b_rename Then frm.LayoutControlItem4.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem4_Text
        If Not b_rename Then frm.LayoutControlItem13.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem13_Text
        If Not b_rename Then frm.LayoutControlItem4.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem4_Text
        If Not b_rename Then frm.LayoutControlItem10.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem10_Text
        If Not b_rename Then frm.LayoutControlItem11.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem11_Text
        If Not b_rename Then frm.LayoutControlItem5.Text = My.Resources.String_FrmAlertConfiguration_LayoutControlItem5_Text
        ' Runs last on this form, as on the retrieve form, once all caption assignments, guarded
        ' or not, have been made.
        clsUpgradePadding.ChangeToParentOption(frm.Controls)
        Return True
    End Function

End Class

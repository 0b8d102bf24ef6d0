' Opens the screens behind the main form's navigation-bar links, with one handler per link. Most
' handlers reuse a form kept in a field: they create it when the field is Nothing or the form is
' disposed, set its position and window state, then call Show and Activate, so a second click
' brings the same window forward instead of opening a copy. Master-data links instead call
' CallManagementScreen with a DocType, one of the viewer-control fields and one of the tab-page
' fields declared here. The data task, about and register screens are modal: ShowDialog blocks
' until they close, and they are disposed right after. Closing the register screen re-runs skin,
' navigation and privilege setup on the main form.
Imports DevExpress.BonusSkins
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.Xpo
Imports DevExpress.XtraNavBar

Partial Public Class XtraFrmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "User Interface"
    ''' <summary>
    ''' Tab pages handed to CallManagementScreen along with a viewer control. The handlers below
    ''' decide which screen each one serves, not the names: for example, tbCUTOffListing goes with
    ''' DocType.Customer and tbDoor with DocType.Packing.
    ''' </summary>
    Private tbCUTOffListing As DevExpress.XtraTab.XtraTabPage
    Private tbStockStatus As DevExpress.XtraTab.XtraTabPage
    Private tbProductPricing As DevExpress.XtraTab.XtraTabPage
    Private tbTransactionSummary As DevExpress.XtraTab.XtraTabPage
    Private tbTagRepackAdjustment As DevExpress.XtraTab.XtraTabPage
    Private tbLocationMerge As DevExpress.XtraTab.XtraTabPage
    Private tbDoor As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' Viewer controls paired one-to-one with the tab-page fields above in the CallManagementScreen
    ''' calls: for example, ucCOG serves DocType.Customer and ucLcoationMerge serves
    ''' DocType.CompanyProfile.
    ''' </summary>
    Private ucCOG As XtraUserCtrlGeneralViewer
    Private ucStockStatus As XtraUserCtrlGeneralViewer
    Private ucTransactionSummary As XtraUserCtrlGeneralViewer
    Private ucDoor As XtraUserCtrlGeneralViewer
    Private ucProduct As XtraUserCtrlGeneralViewer
    Private ucItemPricing As XtraUserCtrlGeneralViewer
    Private ucLcoationMerge As XtraUserCtrlGeneralViewer
#End Region

#Region "Function"

#Region "Sub Screen"

    ''' <summary>
    ''' Shows the alert message viewer as a modeless window. InitScreen runs on every click,
    ''' including when an existing instance is reused, so its content is set up again each time it
    ''' is brought forward.
    ''' </summary>
    Private Sub NvAlertViewer_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles NvAlertViewer.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmAlertViewer Is Nothing Then
            frmAlertViewer = New XtraFrmAlertMessageViewer()
        End If
        ' This test comes after the Nothing test, so IsDisposed is never read on a null reference.
        ' A modeless form the user has closed is disposed, and calling Show on it would throw, so
        ' a new instance replaces it.
        If frmAlertViewer.IsDisposed Then
            frmAlertViewer = New XtraFrmAlertMessageViewer
        End If
        frmAlertViewer.InitScreen()
        frmAlertViewer.StartPosition = FormStartPosition.CenterScreen
        frmAlertViewer.WindowState = FormWindowState.Normal
        frmAlertViewer.Show()
        frmAlertViewer.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>Storage Screen</summary>
    Sub cmdIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Passes the storage form field and the TpIN tab page to CallStorageFormToTab. This sub
        ' has no Handles clause, and the cursor returns to default only after that call returns.
        CallStorageFormToTab(frmStorage, TpIN)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>Retrieval Screen</summary>
    Sub cmdOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Same as the storage handler, but passes frmOUTScreen and the TpOUT tab page to
        ' CallRetrieveFormToTab.
        CallRetrieveFormToTab(frmOUTScreen, TpOUT)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Customer screen: DocType.Customer, with ucCOG and tbCUTOffListing.
    ''' </summary>
    Private Sub nvCustomer_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvCustomer.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.Customer, ucCOG, tbCUTOffListing)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Product screen: DocType.Product, with ucStockStatus and tbStockStatus.
    ''' </summary>
    Private Sub nvItemMaster_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvItemMaster.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.Product, ucStockStatus, tbStockStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Packing screen: DocType.Packing, with ucDoor and tbDoor.
    ''' </summary>
    Private Sub nvPacking_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvPacking.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.Packing, ucDoor, tbDoor)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Transaction type screen: DocType.TransactionType, with ucProduct and tbTagRepackAdjustment.
    ''' </summary>
    Private Sub nvSrTxnType_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvSrTxnType.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.TransactionType, ucProduct, tbTagRepackAdjustment)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Supplier screen: DocType.Supplier, with ucTransactionSummary and tbTransactionSummary.
    ''' </summary>
    Private Sub nvSupplier_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvSupplier.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.Supplier, ucTransactionSummary, tbTransactionSummary)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Unit of measure screen: DocType.UOM, with ucItemPricing and tbProductPricing.
    ''' </summary>
    Private Sub nvUOM_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvUOM.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.UOM, ucItemPricing, tbProductPricing)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens XtraFrmProductPrice for purchase prices. The selling-price handler uses the same class
    ''' in a separate field, so both windows can be open at once without sharing settings.
    ''' </summary>
    Private Sub nvItemPurchasePrice_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvItemPurchasePrice.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If frmPurchasePrice Is Nothing Then
            frmPurchasePrice = New XtraFrmProductPrice
        End If
        If frmPurchasePrice.IsDisposed Then
            frmPurchasePrice = New XtraFrmProductPrice
        End If
        ' TableName and FromScreen are set on every click, before Show, so a reused instance is
        ' switched back to the purchase-price table.
        frmPurchasePrice.TableName = SystemDataName.PP
        frmPurchasePrice.FromScreen = FromFormName.FrmMain
        ' Relabels the form's own buttons for this entry point: cmdSave reads "Close" and cmdClose
        ' reads "Cancel". Both are made visible again on each click.
        frmPurchasePrice.cmdSave.Visible = True
        frmPurchasePrice.cmdSave.Text = "Close"
        frmPurchasePrice.cmdClose.Visible = True
        frmPurchasePrice.cmdClose.Text = "Cancel"
        frmPurchasePrice.StartPosition = FormStartPosition.CenterScreen
        frmPurchasePrice.WindowState = FormWindowState.Normal
        frmPurchasePrice.Show()
        frmPurchasePrice.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Mirrors the purchase-price handler but sets TableName to SystemDataName.SP in its own
    ''' frmItemSellingPrice instance.
    ''' </summary>
    Private Sub nvItemSellPrice_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvItemSellPrice.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If frmItemSellingPrice Is Nothing Then
            frmItemSellingPrice = New XtraFrmProductPrice
        End If
        If frmItemSellingPrice.IsDisposed Then
            frmItemSellingPrice = New XtraFrmProductPrice
        End If
        frmItemSellingPrice.TableName = SystemDataName.SP
        frmItemSellingPrice.FromScreen = FromFormName.FrmMain
        frmItemSellingPrice.cmdSave.Visible = True
        frmItemSellingPrice.cmdSave.Text = "Close"
        frmItemSellingPrice.cmdClose.Visible = True
        frmItemSellingPrice.cmdClose.Text = "Cancel"
        frmItemSellingPrice.StartPosition = FormStartPosition.CenterScreen
        frmItemSellingPrice.WindowState = FormWindowState.Normal
        frmItemSellingPrice.Show()
        frmItemSellingPrice.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Location maintenance window. Unlike most handlers, it does not set WindowState, so a reused
    ''' window keeps the state it was last left in.
    ''' </summary>
    Private Sub nvLocation_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvLocation.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        If frmLocationMaintenance Is Nothing Then
            frmLocationMaintenance = New XtraFrmLocationMaintenance
        End If
        If frmLocationMaintenance.IsDisposed Then
            frmLocationMaintenance = New XtraFrmLocationMaintenance
        End If
        frmLocationMaintenance.StartPosition = FormStartPosition.CenterScreen
        frmLocationMaintenance.Show()
        frmLocationMaintenance.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Company profile screen: DocType.CompanyProfile, with ucLcoationMerge and tbLocationMerge.
    ''' </summary>
    Private Sub nvCompanyProfile_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvCompanyProfile.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        'Set screen data
        CallManagementScreen(DocType.CompanyProfile, ucLcoationMerge, tbLocationMerge)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Alert configuration window, using the standard reuse-or-create pattern with a modeless Show.
    ''' </summary>
    Private Sub nvAlertConfig_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvAlertConfig.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmAlertConfig Is Nothing Then
            frmAlertConfig = New XtraFrmAlertConfiguration()
        End If
        If frmAlertConfig.IsDisposed Then
            frmAlertConfig = New XtraFrmAlertConfiguration()
        End If
        frmAlertConfig.StartPosition = FormStartPosition.CenterScreen
        frmAlertConfig.WindowState = FormWindowState.Normal
        frmAlertConfig.Show()
        frmAlertConfig.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' User manager window, using the same reuse-or-create pattern with a modeless Show.
    ''' </summary>
    Private Sub NvUserManager_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles NvUserManager.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmUserManager Is Nothing Then
            frmUserManager = New XtraFrmUserManager
        End If
        If frmUserManager.IsDisposed Then
            frmUserManager = New XtraFrmUserManager
        End If
        frmUserManager.StartPosition = FormStartPosition.CenterScreen
        frmUserManager.WindowState = FormWindowState.Normal
        frmUserManager.Show()
        frmUserManager.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' System settings window, using the same reuse-or-create pattern with a modeless Show.
    ''' </summary>
    Private Sub nvSystemSetting_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvSystemSetting.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmSystemSetting Is Nothing Then
            frmSystemSetting = New XtraFrmSystemSetting
        End If
        If frmSystemSetting.IsDisposed Then
            frmSystemSetting = New XtraFrmSystemSetting
        End If
        frmSystemSetting.StartPosition = FormStartPosition.CenterScreen
        frmSystemSetting.WindowState = FormWindowState.Normal
        frmSystemSetting.Show()
        frmSystemSetting.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens XtraFrmDataTask through the frmScheduleSetting field as a modal dialog. Its Nothing
    ''' and IsDisposed checks mirror the modeless handlers.
    ''' </summary>
    Private Sub nvDataArchive_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvDataArchive.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmScheduleSetting Is Nothing Then
            frmScheduleSetting = New XtraFrmDataTask()
        End If
        If frmScheduleSetting.IsDisposed Then
            frmScheduleSetting = New XtraFrmDataTask()
        End If
        frmScheduleSetting.StartPosition = FormStartPosition.CenterScreen
        frmScheduleSetting.WindowState = FormWindowState.Normal
        ' ShowDialog returns only when the dialog closes, so the main window cannot be used
        ' meanwhile. A form closed from ShowDialog is hidden, not disposed, and its FormClosed has
        ' let its steps go, so it is disposed here and the next click builds a new one.
        frmScheduleSetting.ShowDialog()
        frmScheduleSetting.Dispose()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Import window, using the standard reuse-or-create pattern with a modeless Show.
    ''' </summary>
    Private Sub NvImport_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles NvImport.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmImport Is Nothing Then
            frmImport = New XtraFrmImport
        End If
        If frmImport.IsDisposed Then
            frmImport = New XtraFrmImport
        End If
        frmImport.StartPosition = FormStartPosition.CenterScreen
        frmImport.WindowState = FormWindowState.Normal
        frmImport.Show()
        frmImport.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Export window, using the standard reuse-or-create pattern with a modeless Show.
    ''' </summary>
    Private Sub nvExport_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvExport.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmExport Is Nothing Then
            frmExport = New XtraFrmExport
        End If
        If frmExport.IsDisposed Then
            frmExport = New XtraFrmExport
        End If
        frmExport.StartPosition = FormStartPosition.CenterScreen
        frmExport.WindowState = FormWindowState.Normal
        frmExport.Show()
        frmExport.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Label listing window, opened maximized. StartInitScreen runs before Show on every click, so
    ''' a reused window is re-initialized before it is brought forward.
    ''' </summary>
    Private Sub NvLabelListing_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles NvLabelListing.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmLabelListing Is Nothing Then
            frmLabelListing = New XtraFrmLabelSummary
        End If
        If frmLabelListing.IsDisposed Then
            frmLabelListing = New XtraFrmLabelSummary
        End If
        frmLabelListing.StartInitScreen()
        frmLabelListing.StartPosition = FormStartPosition.CenterScreen
        frmLabelListing.WindowState = FormWindowState.Maximized
        frmLabelListing.Show()
        frmLabelListing.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Label designer, opened maximized. TableMode is assigned before Show on every click, so even
    ''' a reused designer is given SystemDataName.LABEL_DESIGN_DATA.
    ''' </summary>
    Private Sub nvLabelDesigner_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvLabelDesigner.LinkClicked
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        If frmLabelDesigner Is Nothing Then
            frmLabelDesigner = New XtraFrmLabelDesigner
        End If
        If frmLabelDesigner.IsDisposed Then
            frmLabelDesigner = New XtraFrmLabelDesigner
        End If
        frmLabelDesigner.StartPosition = FormStartPosition.CenterScreen
        frmLabelDesigner.WindowState = FormWindowState.Maximized
        frmLabelDesigner.TableMode = SystemDataName.LABEL_DESIGN_DATA
        frmLabelDesigner.Show()
        frmLabelDesigner.Activate()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Sub nvHelp_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvHelp.LinkClicked
        ' Opens the help file named by SystemDataName.EBOOK with this form as parent. No form is
        ' built here, so the cursor is left unchanged.
        Help.ShowHelp(Me, SystemDataName.EBOOK)
    End Sub
    ''' <summary>
    ''' About dialog, shown modally. Because the field is cleared after each showing, the Nothing
    ''' test normally builds a fresh dialog on every click.
    ''' </summary>
    Private Sub nvAboutDialog_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvAboutDialog.LinkClicked
        If frmAbt Is Nothing Then
            frmAbt = New XtraFrmAbout()
        End If
        If frmAbt.IsDisposed Then
            frmAbt = Nothing
            frmAbt = New XtraFrmAbout
        End If
        frmAbt.StartPosition = FormStartPosition.CenterScreen
        frmAbt.WindowState = FormWindowState.Normal
        ' Blocks until the dialog closes. It is then disposed and the field is cleared, so no
        ' hidden instance remains between clicks.
        frmAbt.ShowDialog()
        frmAbt.Dispose()
        frmAbt = Nothing
    End Sub
    Private Sub nvProductRegister_LinkClicked(ByVal c As Object, ByVal e As NavBarLinkEventArgs) Handles nvProductRegister.LinkClicked
        ' The register form lives only in this handler. It is shown modally and disposed once
        ' ShowDialog returns.
        Dim Register_Form As New XtraFrmUpgrade()

        Register_Form.WindowState = FormWindowState.Normal
        Register_Form.StartPosition = FormStartPosition.CenterScreen
        Register_Form.BringToFront()
        Register_Form.Activate()
        Register_Form.ShowDialog()

        Dim teste As Boolean = Register_Form.m_canceled
        Register_Form.Dispose()
        Register_Form = Nothing
        ' Nothing after the dialog depends on m_canceled, so the main form's skin, navigation,
        ' product edition and access levels are rebuilt whether or not registration was canceled.
        ApplyDefaultSkin(Me)
        SkinSetting.Current.RefreshSkin()
        ReloadSkinOnMain()
        RebuildNavigation()
        SetupProductEdition()
        SetupMenuAccessLevelByUserManagerPrivileges()
        ' Each sub-menu control is set up only if it exists. A Nothing menu is skipped instead of
        ' being passed to its privilege setup.
        If DevScreen.UserCtrlOperationMenu IsNot Nothing Then
            DevScreen.SetupMenuPrivilegesForOperationMainScreen(DevScreen.UserCtrlOperationMenu)
        End If
        If DevScreen.UserCtrlPurchaseMenu IsNot Nothing Then
            DevScreen.SetupMenuPrivilegesForPurchaseMainScreen(DevScreen.UserCtrlPurchaseMenu)
        End If
        If DevScreen.UserCtrlSalesMenu IsNot Nothing Then
            DevScreen.SetupMenuPrivilegesForSalesMainScreen(DevScreen.UserCtrlSalesMenu)
        End If
        ' Runs last, after every privilege setup step above, to decide which tab pages are shown.
        ControlWhichTabPagesToShow()
    End Sub
#End Region

#End Region

End Class

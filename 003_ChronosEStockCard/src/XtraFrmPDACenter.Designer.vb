Partial Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTpDevMgr = New DevExpress.XtraTab.XtraTabPage()
        Me.lycDevMgr = New DevExpress.XtraLayout.LayoutControl()
        Me.btnExportLicense = New DevExpress.XtraEditors.SimpleButton()
        Me.btnImportLicense = New DevExpress.XtraEditors.SimpleButton()
        Me.btnActivateLicense = New DevExpress.XtraEditors.SimpleButton()
        Me.gcDevMgr = New DevExpress.XtraGrid.GridControl()
        Me.gvDevMgr = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpSystemInformation = New System.Windows.Forms.GroupBox()
        Me.btnChkDevStatus = New DevExpress.XtraEditors.SimpleButton()
        Me.btnInstallDeskCom = New DevExpress.XtraEditors.SimpleButton()
        Me.btnInstalleStock = New DevExpress.XtraEditors.SimpleButton()
        Me.btnUninstalleStock = New DevExpress.XtraEditors.SimpleButton()
        Me.btnDeactivateLicense = New DevExpress.XtraEditors.SimpleButton()
        Me.lblIseStockInstalled2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblIseStockInstalled = New DevExpress.XtraEditors.LabelControl()
        Me.lblSQLC = New System.Windows.Forms.Label()
        Me.lblMobileSync = New System.Windows.Forms.Label()
        Me.lblDesktopInfo = New System.Windows.Forms.Label()
        Me.lblDeviceStatus = New System.Windows.Forms.Label()
        Me.lblNewDevStatus2 = New System.Windows.Forms.Label()
        Me.lblNewDev2 = New System.Windows.Forms.Label()
        Me.lblNewDevStatus = New System.Windows.Forms.Label()
        Me.lblNewDev = New System.Windows.Forms.Label()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycGVDevMgr = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.XtraTpWebConfig = New DevExpress.XtraTab.XtraTabPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnInstallServer = New DevExpress.XtraEditors.SimpleButton()
        Me.lblConnectionConf = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblWebStat = New DevExpress.XtraEditors.LabelControl()
        Me.lblWebService = New DevExpress.XtraEditors.LabelControl()
        Me.lblIISVer = New DevExpress.XtraEditors.LabelControl()
        Me.lblIISConf = New DevExpress.XtraEditors.LabelControl()
        Me.lblServerConf = New DevExpress.XtraEditors.LabelControl()
        Me.btnTestCon = New DevExpress.XtraEditors.SimpleButton()
        Me.cmbIP = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtURL = New DevExpress.XtraEditors.TextEdit()
        Me.chkEncrypt = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycServerIP = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycURL = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblEncrypt = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.XtraTpTableConfig = New DevExpress.XtraTab.XtraTabPage()
        Me.lycTableSetting = New DevExpress.XtraLayout.LayoutControl()
        Me.btnRestoreDefault = New DevExpress.XtraEditors.SimpleButton()
        Me.chkCCSetAll = New DevExpress.XtraEditors.CheckEdit()
        Me.chkStkTransSetAll = New DevExpress.XtraEditors.CheckEdit()
        Me.chkStkInfoSetAll = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOUTSetAll = New DevExpress.XtraEditors.CheckEdit()
        Me.chkINSetAll = New DevExpress.XtraEditors.CheckEdit()
        Me.gcStkTransSetting = New DevExpress.XtraGrid.GridControl()
        Me.gvStkTransSetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcOUTSetting = New DevExpress.XtraGrid.GridControl()
        Me.gvOUTSetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcStkInfoSetting = New DevExpress.XtraGrid.GridControl()
        Me.gvStkInfoSetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcCycleCSetting = New DevExpress.XtraGrid.GridControl()
        Me.gvCycleCSetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcINSetting = New DevExpress.XtraGrid.GridControl()
        Me.gvINSetting = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSync = New DevExpress.XtraEditors.SimpleButton()
        Me.btnClose = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lblStatus2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.lblDeviceName2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblDeviceName = New DevExpress.XtraEditors.LabelControl()
        Me.btnReset = New DevExpress.XtraEditors.SimpleButton()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkINAll = New DevExpress.XtraEditors.CheckEdit()
        Me.chkOUTALl = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit9 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit10 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit15 = New DevExpress.XtraEditors.CheckEdit()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.grpControlPanel = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNewDevice = New System.Windows.Forms.Label()
        Me.lblNewDeviceStatus = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDevStatus2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnInstallSQLC = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTpDevMgr.SuspendLayout()
        CType(Me.lycDevMgr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycDevMgr.SuspendLayout()
        CType(Me.gcDevMgr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDevMgr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSystemInformation.SuspendLayout()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycGVDevMgr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTpWebConfig.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cmbIP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEncrypt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycServerIP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblEncrypt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTpTableConfig.SuspendLayout()
        CType(Me.lycTableSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycTableSetting.SuspendLayout()
        CType(Me.chkCCSetAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkStkTransSetAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkStkInfoSetAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOUTSetAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkINSetAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStkTransSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStkTransSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcOUTSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvOUTSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcStkInfoSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStkInfoSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcCycleCSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCycleCSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcINSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvINSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkINAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOUTALl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpControlPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Location = New System.Drawing.Point(7, 7)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTpDevMgr
        Me.XtraTabControl1.Size = New System.Drawing.Size(1177, 484)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTpDevMgr, Me.XtraTpWebConfig, Me.XtraTpTableConfig})
        '
        'XtraTpDevMgr
        '
        Me.XtraTpDevMgr.Controls.Add(Me.lycDevMgr)
        Me.XtraTpDevMgr.Name = "XtraTpDevMgr"
        Me.XtraTpDevMgr.Size = New System.Drawing.Size(1168, 453)
        Me.XtraTpDevMgr.Text = "Device Manager"
        '
        'lycDevMgr
        '
        Me.lycDevMgr.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycDevMgr.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycDevMgr.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycDevMgr.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycDevMgr.Controls.Add(Me.btnExportLicense)
        Me.lycDevMgr.Controls.Add(Me.btnImportLicense)
        Me.lycDevMgr.Controls.Add(Me.btnActivateLicense)
        Me.lycDevMgr.Controls.Add(Me.btnDeactivateLicense)
        Me.lycDevMgr.Controls.Add(Me.gcDevMgr)
        Me.lycDevMgr.Controls.Add(Me.grpSystemInformation)
        Me.lycDevMgr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycDevMgr.Location = New System.Drawing.Point(0, 0)
        Me.lycDevMgr.Name = "lycDevMgr"
        Me.lycDevMgr.Root = Me.LayoutControlGroup3
        Me.lycDevMgr.Size = New System.Drawing.Size(1168, 453)
        Me.lycDevMgr.TabIndex = 0
        Me.lycDevMgr.Text = "LayoutControl2"
        '
        'btnExportLicense
        '
        Me.btnExportLicense.Location = New System.Drawing.Point(872, 425)
        Me.btnExportLicense.Name = "btnExportLicense"
        Me.btnExportLicense.Size = New System.Drawing.Size(143, 22)
        Me.btnExportLicense.StyleController = Me.lycDevMgr
        Me.btnExportLicense.TabIndex = 10
        Me.btnExportLicense.Text = "Export Activation"
        '
        'btnImportLicense
        '
        Me.btnImportLicense.Location = New System.Drawing.Point(1026, 425)
        Me.btnImportLicense.Name = "btnImportLicense"
        Me.btnImportLicense.Size = New System.Drawing.Size(136, 22)
        Me.btnImportLicense.StyleController = Me.lycDevMgr
        Me.btnImportLicense.TabIndex = 9
        Me.btnImportLicense.Text = "Import Activation"
        '
        'btnActivateLicense
        '
        Me.btnActivateLicense.Location = New System.Drawing.Point(499, 425)
        Me.btnActivateLicense.Name = "btnActivateLicense"
        Me.btnActivateLicense.Size = New System.Drawing.Size(160, 22)
        Me.btnActivateLicense.StyleController = Me.lycDevMgr
        Me.btnActivateLicense.TabIndex = 5
        Me.btnActivateLicense.Text = "Activate via web"
        '
        'btnDeactivateLicense
        '
        Me.btnDeactivateLicense.Location = New System.Drawing.Point(665, 425)
        Me.btnDeactivateLicense.Name = "btnDeactivateLicense"
        Me.btnDeactivateLicense.Size = New System.Drawing.Size(160, 22)
        Me.btnDeactivateLicense.StyleController = Me.lycDevMgr
        Me.btnDeactivateLicense.TabIndex = 6
        Me.btnDeactivateLicense.Text = "Deactivate"
        '
        'gcDevMgr
        '
        Me.gcDevMgr.Location = New System.Drawing.Point(499, 25)
        Me.gcDevMgr.MainView = Me.gvDevMgr
        Me.gcDevMgr.Name = "gcDevMgr"
        Me.gcDevMgr.Size = New System.Drawing.Size(663, 389)
        Me.gcDevMgr.TabIndex = 4
        Me.gcDevMgr.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvDevMgr})
        '
        'gvDevMgr
        '
        Me.gvDevMgr.GridControl = Me.gcDevMgr
        Me.gvDevMgr.Name = "gvDevMgr"
        Me.gvDevMgr.OptionsCustomization.AllowColumnMoving = False
        Me.gvDevMgr.OptionsView.ShowGroupPanel = False
        '
        'grpSystemInformation
        '
        Me.grpSystemInformation.Controls.Add(Me.btnChkDevStatus)
        Me.grpSystemInformation.Controls.Add(Me.btnInstallDeskCom)
        Me.grpSystemInformation.Controls.Add(Me.btnInstalleStock)
        Me.grpSystemInformation.Controls.Add(Me.btnUninstalleStock)
        Me.grpSystemInformation.Controls.Add(Me.lblIseStockInstalled2)
        Me.grpSystemInformation.Controls.Add(Me.lblIseStockInstalled)
        Me.grpSystemInformation.Controls.Add(Me.lblSQLC)
        Me.grpSystemInformation.Controls.Add(Me.lblMobileSync)
        Me.grpSystemInformation.Controls.Add(Me.lblDesktopInfo)
        Me.grpSystemInformation.Controls.Add(Me.lblDeviceStatus)
        Me.grpSystemInformation.Controls.Add(Me.lblNewDevStatus2)
        Me.grpSystemInformation.Controls.Add(Me.lblNewDev2)
        Me.grpSystemInformation.Controls.Add(Me.lblNewDevStatus)
        Me.grpSystemInformation.Controls.Add(Me.lblNewDev)
        Me.grpSystemInformation.Location = New System.Drawing.Point(7, 7)
        Me.grpSystemInformation.Name = "grpSystemInformation"
        Me.grpSystemInformation.Size = New System.Drawing.Size(481, 440)
        Me.grpSystemInformation.TabIndex = 8
        Me.grpSystemInformation.TabStop = False
        Me.grpSystemInformation.Text = "PDA Status"
        '
        'btnChkDevStatus
        '
        Me.btnChkDevStatus.Location = New System.Drawing.Point(11, 236)
        Me.btnChkDevStatus.Name = "btnChkDevStatus"
        Me.btnChkDevStatus.Size = New System.Drawing.Size(115, 22)
        Me.btnChkDevStatus.TabIndex = 17
        Me.btnChkDevStatus.Text = "Check Status"
        '
        'btnInstallDeskCom
        '
        Me.btnInstallDeskCom.Location = New System.Drawing.Point(9, 107)
        Me.btnInstallDeskCom.Name = "btnInstallDeskCom"
        Me.btnInstallDeskCom.Size = New System.Drawing.Size(91, 22)
        Me.btnInstallDeskCom.TabIndex = 16
        Me.btnInstallDeskCom.Text = "Install Desktop"
        '
        'btnInstalleStock
        '
        Me.btnInstalleStock.Location = New System.Drawing.Point(132, 236)
        Me.btnInstalleStock.Name = "btnInstalleStock"
        Me.btnInstalleStock.Size = New System.Drawing.Size(91, 22)
        Me.btnInstalleStock.TabIndex = 15
        Me.btnInstalleStock.Text = "Install eStock"
        '
        'btnUninstalleStock
        '
        Me.btnUninstalleStock.Location = New System.Drawing.Point(229, 236)
        Me.btnUninstalleStock.Name = "btnUninstalleStock"
        Me.btnUninstalleStock.Size = New System.Drawing.Size(91, 22)
        Me.btnUninstalleStock.TabIndex = 18
        Me.btnUninstalleStock.Text = "Uninstall eStock"
        '
        'lblIseStockInstalled2
        '
        Me.lblIseStockInstalled2.Location = New System.Drawing.Point(135, 217)
        Me.lblIseStockInstalled2.Name = "lblIseStockInstalled2"
        Me.lblIseStockInstalled2.Size = New System.Drawing.Size(0, 13)
        Me.lblIseStockInstalled2.TabIndex = 14
        '
        'lblIseStockInstalled
        '
        Me.lblIseStockInstalled.Location = New System.Drawing.Point(34, 217)
        Me.lblIseStockInstalled.Name = "lblIseStockInstalled"
        Me.lblIseStockInstalled.Size = New System.Drawing.Size(92, 13)
        Me.lblIseStockInstalled.TabIndex = 13
        Me.lblIseStockInstalled.Text = "eStock Installed"
        '
        'lblSQLC
        '
        Me.lblSQLC.AutoSize = True
        Me.lblSQLC.Location = New System.Drawing.Point(6, 76)
        Me.lblSQLC.Name = "lblSQLC"
        Me.lblSQLC.Size = New System.Drawing.Size(33, 13)
        Me.lblSQLC.TabIndex = 7
        Me.lblSQLC.Text = "SQLC"
        '
        'lblMobileSync
        '
        Me.lblMobileSync.AutoSize = True
        Me.lblMobileSync.Location = New System.Drawing.Point(6, 49)
        Me.lblMobileSync.Name = "lblMobileSync"
        Me.lblMobileSync.Size = New System.Drawing.Size(60, 13)
        Me.lblMobileSync.TabIndex = 6
        Me.lblMobileSync.Text = "MobileSync"
        '
        'lblDesktopInfo
        '
        Me.lblDesktopInfo.AutoSize = True
        Me.lblDesktopInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesktopInfo.Location = New System.Drawing.Point(6, 28)
        Me.lblDesktopInfo.Name = "lblDesktopInfo"
        Me.lblDesktopInfo.Size = New System.Drawing.Size(105, 13)
        Me.lblDesktopInfo.TabIndex = 5
        Me.lblDesktopInfo.Text = "Desktop Information"
        '
        'lblDeviceStatus
        '
        Me.lblDeviceStatus.AutoSize = True
        Me.lblDeviceStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeviceStatus.Location = New System.Drawing.Point(7, 148)
        Me.lblDeviceStatus.Name = "lblDeviceStatus"
        Me.lblDeviceStatus.Size = New System.Drawing.Size(98, 13)
        Me.lblDeviceStatus.TabIndex = 4
        Me.lblDeviceStatus.Text = "Device Information"
        '
        'lblNewDevStatus2
        '
        Me.lblNewDevStatus2.AutoSize = True
        Me.lblNewDevStatus2.Location = New System.Drawing.Point(136, 193)
        Me.lblNewDevStatus2.Name = "lblNewDevStatus2"
        Me.lblNewDevStatus2.Size = New System.Drawing.Size(0, 13)
        Me.lblNewDevStatus2.TabIndex = 3
        '
        'lblNewDev2
        '
        Me.lblNewDev2.AutoSize = True
        Me.lblNewDev2.Location = New System.Drawing.Point(136, 171)
        Me.lblNewDev2.Name = "lblNewDev2"
        Me.lblNewDev2.Size = New System.Drawing.Size(0, 13)
        Me.lblNewDev2.TabIndex = 2
        '
        'lblNewDevStatus
        '
        Me.lblNewDevStatus.AutoSize = True
        Me.lblNewDevStatus.Location = New System.Drawing.Point(88, 193)
        Me.lblNewDevStatus.Name = "lblNewDevStatus"
        Me.lblNewDevStatus.Size = New System.Drawing.Size(42, 13)
        Me.lblNewDevStatus.TabIndex = 1
        Me.lblNewDevStatus.Text = "Status"
        '
        'lblNewDev
        '
        Me.lblNewDev.AutoSize = True
        Me.lblNewDev.Location = New System.Drawing.Point(57, 171)
        Me.lblNewDev.Name = "lblNewDev"
        Me.lblNewDev.Size = New System.Drawing.Size(73, 13)
        Me.lblNewDev.TabIndex = 0
        Me.lblNewDev.Text = "New Device"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycGVDevMgr, Me.LayoutControlItem14, Me.LayoutControlItem1, Me.LayoutControlItem16, Me.EmptySpaceItem2, Me.LayoutControlItem17})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1168, 453)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lycGVDevMgr
        '
        Me.lycGVDevMgr.Control = Me.gcDevMgr
        Me.lycGVDevMgr.CustomizationFormText = "Grid Frame List"
        Me.lycGVDevMgr.Location = New System.Drawing.Point(492, 0)
        Me.lycGVDevMgr.Name = "lycGVDevMgr"
        Me.lycGVDevMgr.Size = New System.Drawing.Size(674, 418)
        Me.lycGVDevMgr.Text = "Registered Device Tree"
        Me.lycGVDevMgr.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycGVDevMgr.TextSize = New System.Drawing.Size(65, 13)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.btnActivateLicense
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(492, 418)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(171, 33)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grpSystemInformation
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(492, 451)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.btnImportLicense
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(1019, 418)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(147, 33)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(663, 418)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(202, 33)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.btnExportLicense
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(865, 418)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(154, 33)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'XtraTpWebConfig
        '
        Me.XtraTpWebConfig.Controls.Add(Me.LayoutControl1)
        Me.XtraTpWebConfig.Name = "XtraTpWebConfig"
        Me.XtraTpWebConfig.Size = New System.Drawing.Size(1168, 453)
        Me.XtraTpWebConfig.Text = "Web Service Authentication"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.btnInstallServer)
        Me.LayoutControl1.Controls.Add(Me.lblConnectionConf)
        Me.LayoutControl1.Controls.Add(Me.LabelControl5)
        Me.LayoutControl1.Controls.Add(Me.lblWebStat)
        Me.LayoutControl1.Controls.Add(Me.lblWebService)
        Me.LayoutControl1.Controls.Add(Me.lblIISVer)
        Me.LayoutControl1.Controls.Add(Me.lblIISConf)
        Me.LayoutControl1.Controls.Add(Me.lblServerConf)
        Me.LayoutControl1.Controls.Add(Me.btnTestCon)
        Me.LayoutControl1.Controls.Add(Me.cmbIP)
        Me.LayoutControl1.Controls.Add(Me.txtURL)
        Me.LayoutControl1.Controls.Add(Me.chkEncrypt)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1168, 453)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnInstallServer
        '
        Me.btnInstallServer.Location = New System.Drawing.Point(1021, 55)
        Me.btnInstallServer.Name = "btnInstallServer"
        Me.btnInstallServer.Size = New System.Drawing.Size(141, 22)
        Me.btnInstallServer.StyleController = Me.LayoutControl1
        Me.btnInstallServer.TabIndex = 14
        Me.btnInstallServer.Text = "Install Web Service"
        '
        'lblConnectionConf
        '
        Me.lblConnectionConf.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConnectionConf.Appearance.Options.UseFont = True
        Me.lblConnectionConf.Location = New System.Drawing.Point(7, 103)
        Me.lblConnectionConf.Name = "lblConnectionConf"
        Me.lblConnectionConf.Size = New System.Drawing.Size(122, 13)
        Me.lblConnectionConf.StyleController = Me.LayoutControl1
        Me.lblConnectionConf.TabIndex = 13
        Me.lblConnectionConf.Text = "Connection Information"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseBackColor = True
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(7, 88)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(1155, 4)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 12
        '
        'lblWebStat
        '
        Me.lblWebStat.Location = New System.Drawing.Point(186, 55)
        Me.lblWebStat.Name = "lblWebStat"
        Me.lblWebStat.Size = New System.Drawing.Size(46, 13)
        Me.lblWebStat.StyleController = Me.LayoutControl1
        Me.lblWebStat.TabIndex = 11
        Me.lblWebStat.Text = "Stopped"
        '
        'lblWebService
        '
        Me.lblWebService.Location = New System.Drawing.Point(7, 55)
        Me.lblWebService.Name = "lblWebService"
        Me.lblWebService.Size = New System.Drawing.Size(158, 13)
        Me.lblWebService.StyleController = Me.LayoutControl1
        Me.lblWebService.TabIndex = 10
        Me.lblWebService.Text = "Web Service Status :"
        '
        'lblIISVer
        '
        Me.lblIISVer.Location = New System.Drawing.Point(187, 31)
        Me.lblIISVer.Name = "lblIISVer"
        Me.lblIISVer.Size = New System.Drawing.Size(51, 13)
        Me.lblIISVer.StyleController = Me.LayoutControl1
        Me.lblIISVer.TabIndex = 9
        Me.lblIISVer.Text = "Version : "
        '
        'lblIISConf
        '
        Me.lblIISConf.Location = New System.Drawing.Point(7, 31)
        Me.lblIISConf.Name = "lblIISConf"
        Me.lblIISConf.Size = New System.Drawing.Size(169, 13)
        Me.lblIISConf.StyleController = Me.LayoutControl1
        Me.lblIISConf.TabIndex = 8
        Me.lblIISConf.Text = "IIS Configuration"
        '
        'lblServerConf
        '
        Me.lblServerConf.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerConf.Appearance.Options.UseFont = True
        Me.lblServerConf.Location = New System.Drawing.Point(7, 7)
        Me.lblServerConf.Name = "lblServerConf"
        Me.lblServerConf.Size = New System.Drawing.Size(226, 13)
        Me.lblServerConf.StyleController = Me.LayoutControl1
        Me.lblServerConf.TabIndex = 7
        Me.lblServerConf.Text = "Server Side Configuration"
        '
        'btnTestCon
        '
        Me.btnTestCon.Location = New System.Drawing.Point(1025, 189)
        Me.btnTestCon.Name = "btnTestCon"
        Me.btnTestCon.Size = New System.Drawing.Size(137, 22)
        Me.btnTestCon.StyleController = Me.LayoutControl1
        Me.btnTestCon.TabIndex = 6
        Me.btnTestCon.Text = "Test Connection"
        '
        'cmbIP
        '
        Me.cmbIP.Location = New System.Drawing.Point(161, 127)
        Me.cmbIP.Name = "cmbIP"
        Me.cmbIP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIP.Size = New System.Drawing.Size(1001, 20)
        Me.cmbIP.StyleController = Me.LayoutControl1
        Me.cmbIP.TabIndex = 5
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(161, 158)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(1001, 20)
        Me.txtURL.StyleController = Me.LayoutControl1
        Me.txtURL.TabIndex = 2
        '
        'chkEncrypt
        '
        Me.chkEncrypt.Location = New System.Drawing.Point(166, 189)
        Me.chkEncrypt.Name = "chkEncrypt"
        Me.chkEncrypt.Properties.Caption = ""
        Me.chkEncrypt.Size = New System.Drawing.Size(848, 19)
        Me.chkEncrypt.StyleController = Me.LayoutControl1
        Me.chkEncrypt.TabIndex = 3
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LayoutControlItem18, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem24, Me.LayoutControlItem26, Me.LayoutControlItem27, Me.lycServerIP, Me.lycURL, Me.lblEncrypt, Me.LayoutControlItem3, Me.LayoutControlItem7, Me.LayoutControlItem29, Me.EmptySpaceItem4, Me.LayoutControlItem23, Me.EmptySpaceItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1168, 453)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 215)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(1166, 236)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.lblServerConf
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(1166, 24)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.lblIISConf
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(180, 24)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.lblIISVer
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(180, 24)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(986, 24)
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.lblWebStat
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(179, 48)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(57, 33)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.LabelControl5
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 81)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(1166, 15)
        Me.LayoutControlItem26.Text = "LayoutControlItem26"
        Me.LayoutControlItem26.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.lblConnectionConf
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(1166, 24)
        Me.LayoutControlItem27.Text = "LayoutControlItem27"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'lycServerIP
        '
        Me.lycServerIP.Control = Me.cmbIP
        Me.lycServerIP.CustomizationFormText = "Server IP"
        Me.lycServerIP.Location = New System.Drawing.Point(0, 120)
        Me.lycServerIP.Name = "lycServerIP"
        Me.lycServerIP.Size = New System.Drawing.Size(1166, 31)
        Me.lycServerIP.Text = "Server IP"
        Me.lycServerIP.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycServerIP.TextSize = New System.Drawing.Size(149, 13)
        '
        'lycURL
        '
        Me.lycURL.Control = Me.txtURL
        Me.lycURL.CustomizationFormText = "URL"
        Me.lycURL.Location = New System.Drawing.Point(0, 151)
        Me.lycURL.Name = "lycURL"
        Me.lycURL.Size = New System.Drawing.Size(1166, 31)
        Me.lycURL.Text = "URL"
        Me.lycURL.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycURL.TextSize = New System.Drawing.Size(149, 13)
        '
        'lblEncrypt
        '
        Me.lblEncrypt.CustomizationFormText = "Encrypt Password"
        Me.lblEncrypt.Location = New System.Drawing.Point(0, 182)
        Me.lblEncrypt.Name = "lblEncrypt"
        Me.lblEncrypt.Size = New System.Drawing.Size(159, 33)
        Me.lblEncrypt.Text = "Encrypt Password"
        Me.lblEncrypt.TextSize = New System.Drawing.Size(149, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkEncrypt
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(159, 182)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(859, 33)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnTestCon
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(1018, 182)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(148, 33)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.btnInstallServer
        Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(1014, 48)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(152, 33)
        Me.LayoutControlItem29.Text = "LayoutControlItem29"
        Me.LayoutControlItem29.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextToControlDistance = 0
        Me.LayoutControlItem29.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(236, 48)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(778, 33)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.lblWebService
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(169, 33)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(169, 48)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(10, 33)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'XtraTpTableConfig
        '
        Me.XtraTpTableConfig.Controls.Add(Me.lycTableSetting)
        Me.XtraTpTableConfig.Name = "XtraTpTableConfig"
        Me.XtraTpTableConfig.Size = New System.Drawing.Size(1168, 453)
        Me.XtraTpTableConfig.Text = "Message Setting"
        '
        'lycTableSetting
        '
        Me.lycTableSetting.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycTableSetting.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycTableSetting.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycTableSetting.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycTableSetting.Controls.Add(Me.btnRestoreDefault)
        Me.lycTableSetting.Controls.Add(Me.chkCCSetAll)
        Me.lycTableSetting.Controls.Add(Me.chkStkTransSetAll)
        Me.lycTableSetting.Controls.Add(Me.chkStkInfoSetAll)
        Me.lycTableSetting.Controls.Add(Me.chkOUTSetAll)
        Me.lycTableSetting.Controls.Add(Me.chkINSetAll)
        Me.lycTableSetting.Controls.Add(Me.gcStkTransSetting)
        Me.lycTableSetting.Controls.Add(Me.gcOUTSetting)
        Me.lycTableSetting.Controls.Add(Me.gcStkInfoSetting)
        Me.lycTableSetting.Controls.Add(Me.gcCycleCSetting)
        Me.lycTableSetting.Controls.Add(Me.gcINSetting)
        Me.lycTableSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycTableSetting.Location = New System.Drawing.Point(0, 0)
        Me.lycTableSetting.Name = "lycTableSetting"
        Me.lycTableSetting.Root = Me.LayoutControlGroup2
        Me.lycTableSetting.Size = New System.Drawing.Size(1168, 453)
        Me.lycTableSetting.TabIndex = 1
        Me.lycTableSetting.Text = "LayoutControl1"
        '
        'btnRestoreDefault
        '
        Me.btnRestoreDefault.Location = New System.Drawing.Point(7, 425)
        Me.btnRestoreDefault.Name = "btnRestoreDefault"
        Me.btnRestoreDefault.Size = New System.Drawing.Size(118, 22)
        Me.btnRestoreDefault.StyleController = Me.lycTableSetting
        Me.btnRestoreDefault.TabIndex = 25
        Me.btnRestoreDefault.Text = "Restore Default"
        '
        'chkCCSetAll
        '
        Me.chkCCSetAll.Location = New System.Drawing.Point(990, 395)
        Me.chkCCSetAll.Name = "chkCCSetAll"
        Me.chkCCSetAll.Properties.Caption = "Select All"
        Me.chkCCSetAll.Size = New System.Drawing.Size(172, 19)
        Me.chkCCSetAll.StyleController = Me.lycTableSetting
        Me.chkCCSetAll.TabIndex = 24
        '
        'chkStkTransSetAll
        '
        Me.chkStkTransSetAll.Location = New System.Drawing.Point(737, 395)
        Me.chkStkTransSetAll.Name = "chkStkTransSetAll"
        Me.chkStkTransSetAll.Properties.Caption = "Select All"
        Me.chkStkTransSetAll.Size = New System.Drawing.Size(242, 19)
        Me.chkStkTransSetAll.StyleController = Me.lycTableSetting
        Me.chkStkTransSetAll.TabIndex = 21
        '
        'chkStkInfoSetAll
        '
        Me.chkStkInfoSetAll.Location = New System.Drawing.Point(482, 395)
        Me.chkStkInfoSetAll.Name = "chkStkInfoSetAll"
        Me.chkStkInfoSetAll.Properties.Caption = "Select All"
        Me.chkStkInfoSetAll.Size = New System.Drawing.Size(244, 19)
        Me.chkStkInfoSetAll.StyleController = Me.lycTableSetting
        Me.chkStkInfoSetAll.TabIndex = 18
        '
        'chkOUTSetAll
        '
        Me.chkOUTSetAll.Location = New System.Drawing.Point(233, 395)
        Me.chkOUTSetAll.Name = "chkOUTSetAll"
        Me.chkOUTSetAll.Properties.Caption = "Select All"
        Me.chkOUTSetAll.Size = New System.Drawing.Size(238, 19)
        Me.chkOUTSetAll.StyleController = Me.lycTableSetting
        Me.chkOUTSetAll.TabIndex = 15
        '
        'chkINSetAll
        '
        Me.chkINSetAll.Location = New System.Drawing.Point(7, 395)
        Me.chkINSetAll.Name = "chkINSetAll"
        Me.chkINSetAll.Properties.Caption = "Select All"
        Me.chkINSetAll.Size = New System.Drawing.Size(215, 19)
        Me.chkINSetAll.StyleController = Me.lycTableSetting
        Me.chkINSetAll.TabIndex = 12
        '
        'gcStkTransSetting
        '
        Me.gcStkTransSetting.Location = New System.Drawing.Point(737, 25)
        Me.gcStkTransSetting.MainView = Me.gvStkTransSetting
        Me.gcStkTransSetting.Name = "gcStkTransSetting"
        Me.gcStkTransSetting.Size = New System.Drawing.Size(242, 359)
        Me.gcStkTransSetting.TabIndex = 4
        Me.gcStkTransSetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStkTransSetting})
        '
        'gvStkTransSetting
        '
        Me.gvStkTransSetting.GridControl = Me.gcStkTransSetting
        Me.gvStkTransSetting.Name = "gvStkTransSetting"
        Me.gvStkTransSetting.OptionsCustomization.AllowColumnMoving = False
        Me.gvStkTransSetting.OptionsView.ShowGroupPanel = False
        '
        'gcOUTSetting
        '
        Me.gcOUTSetting.Location = New System.Drawing.Point(233, 25)
        Me.gcOUTSetting.MainView = Me.gvOUTSetting
        Me.gcOUTSetting.Name = "gcOUTSetting"
        Me.gcOUTSetting.Size = New System.Drawing.Size(238, 359)
        Me.gcOUTSetting.TabIndex = 2
        Me.gcOUTSetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvOUTSetting})
        '
        'gvOUTSetting
        '
        Me.gvOUTSetting.GridControl = Me.gcOUTSetting
        Me.gvOUTSetting.Name = "gvOUTSetting"
        Me.gvOUTSetting.OptionsCustomization.AllowColumnMoving = False
        Me.gvOUTSetting.OptionsView.ShowGroupPanel = False
        '
        'gcStkInfoSetting
        '
        Me.gcStkInfoSetting.Location = New System.Drawing.Point(482, 25)
        Me.gcStkInfoSetting.MainView = Me.gvStkInfoSetting
        Me.gcStkInfoSetting.Name = "gcStkInfoSetting"
        Me.gcStkInfoSetting.Size = New System.Drawing.Size(244, 359)
        Me.gcStkInfoSetting.TabIndex = 3
        Me.gcStkInfoSetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStkInfoSetting})
        '
        'gvStkInfoSetting
        '
        Me.gvStkInfoSetting.GridControl = Me.gcStkInfoSetting
        Me.gvStkInfoSetting.Name = "gvStkInfoSetting"
        Me.gvStkInfoSetting.OptionsCustomization.AllowColumnMoving = False
        Me.gvStkInfoSetting.OptionsView.ShowGroupPanel = False
        '
        'gcCycleCSetting
        '
        Me.gcCycleCSetting.Location = New System.Drawing.Point(990, 25)
        Me.gcCycleCSetting.MainView = Me.gvCycleCSetting
        Me.gcCycleCSetting.Name = "gcCycleCSetting"
        Me.gcCycleCSetting.Size = New System.Drawing.Size(172, 359)
        Me.gcCycleCSetting.TabIndex = 5
        Me.gcCycleCSetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvCycleCSetting})
        '
        'gvCycleCSetting
        '
        Me.gvCycleCSetting.GridControl = Me.gcCycleCSetting
        Me.gvCycleCSetting.Name = "gvCycleCSetting"
        Me.gvCycleCSetting.OptionsCustomization.AllowColumnMoving = False
        Me.gvCycleCSetting.OptionsView.ShowGroupPanel = False
        '
        'gcINSetting
        '
        Me.gcINSetting.Location = New System.Drawing.Point(7, 25)
        Me.gcINSetting.MainView = Me.gvINSetting
        Me.gcINSetting.Name = "gcINSetting"
        Me.gcINSetting.Size = New System.Drawing.Size(215, 359)
        Me.gcINSetting.TabIndex = 0
        Me.gcINSetting.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvINSetting, Me.GridView1})
        '
        'gvINSetting
        '
        Me.gvINSetting.GridControl = Me.gcINSetting
        Me.gvINSetting.Name = "gvINSetting"
        Me.gvINSetting.OptionsCustomization.AllowColumnMoving = False
        Me.gvINSetting.OptionsView.ShowGroupPanel = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.gcINSetting
        Me.GridView1.Name = "GridView1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem19, Me.LayoutControlItem22, Me.LayoutControlItem25, Me.LayoutControlItem28, Me.LayoutControlItem31, Me.LayoutControlItem13, Me.EmptySpaceItem7})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1168, 453)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.gcINSetting
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(226, 388)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(107, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.gcCycleCSetting
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(983, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(183, 388)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(107, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.gcStkInfoSetting
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(475, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(255, 388)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(107, 13)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.gcOUTSetting
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(226, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(249, 388)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(107, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.gcStkTransSetting
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(730, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(253, 388)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(107, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.chkINSetAll
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 388)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(226, 30)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.chkOUTSetAll
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(226, 388)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(249, 30)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.chkStkInfoSetAll
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(475, 388)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(255, 30)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.chkStkTransSetAll
        Me.LayoutControlItem28.CustomizationFormText = "LayoutControlItem28"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(730, 388)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(253, 30)
        Me.LayoutControlItem28.Text = "LayoutControlItem28"
        Me.LayoutControlItem28.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextToControlDistance = 0
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.chkCCSetAll
        Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem31"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(983, 388)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(183, 30)
        Me.LayoutControlItem31.Text = "LayoutControlItem31"
        Me.LayoutControlItem31.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextToControlDistance = 0
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.btnRestoreDefault
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 418)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(129, 33)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(129, 418)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(1037, 33)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(847, 502)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(94, 22)
        Me.btnRefresh.StyleController = Me.lycMain
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.Text = "Refresh"
        '
        'lycMain
        '
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycMain.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycMain.Controls.Add(Me.btnRefresh)
        Me.lycMain.Controls.Add(Me.btnSave)
        Me.lycMain.Controls.Add(Me.btnSync)
        Me.lycMain.Controls.Add(Me.XtraTabControl1)
        Me.lycMain.Controls.Add(Me.btnClose)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Location = New System.Drawing.Point(0, 0)
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup4
        Me.lycMain.Size = New System.Drawing.Size(1190, 530)
        Me.lycMain.TabIndex = 6
        Me.lycMain.Text = "LayoutControl1"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(952, 502)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(69, 22)
        Me.btnSave.StyleController = Me.lycMain
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        '
        'btnSync
        '
        Me.btnSync.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSync.Location = New System.Drawing.Point(1032, 502)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(75, 22)
        Me.btnSync.StyleController = Me.lycMain
        Me.btnSync.TabIndex = 7
        Me.btnSync.Text = "Synchronize Web"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(1118, 502)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(66, 22)
        Me.btnClose.StyleController = Me.lycMain
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem6, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem1})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(1190, 530)
        Me.LayoutControlGroup4.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.XtraTabControl1
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(1188, 495)
        Me.LayoutControlItem15.Text = "LayoutControlItem1"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.btnRefresh
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(840, 495)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(105, 33)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.btnSave
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(945, 495)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(80, 33)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.btnSync
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(1025, 495)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(86, 33)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnClose
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(1111, 495)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(77, 33)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 495)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(840, 33)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lblStatus2
        '
        Me.lblStatus2.Location = New System.Drawing.Point(78, 39)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus2.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblStatus.Appearance.Options.UseForeColor = True
        Me.lblStatus.Location = New System.Drawing.Point(34, 39)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.Text = "Status :"
        '
        'lblDeviceName2
        '
        Me.lblDeviceName2.Location = New System.Drawing.Point(78, 20)
        Me.lblDeviceName2.Name = "lblDeviceName2"
        Me.lblDeviceName2.Size = New System.Drawing.Size(0, 13)
        Me.lblDeviceName2.TabIndex = 2
        '
        'lblDeviceName
        '
        Me.lblDeviceName.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblDeviceName.Appearance.Options.UseForeColor = True
        Me.lblDeviceName.Location = New System.Drawing.Point(6, 20)
        Me.lblDeviceName.Name = "lblDeviceName"
        Me.lblDeviceName.Size = New System.Drawing.Size(66, 13)
        Me.lblDeviceName.TabIndex = 0
        Me.lblDeviceName.Text = "Device Name "
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(1098, 359)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(64, 22)
        Me.btnReset.StyleController = Me.lycTableSetting
        Me.btnReset.TabIndex = 9
        Me.btnReset.Text = "Reset Query"
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(233, 361)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Caption = "Find Desktop Physical Count Item"
        Me.CheckEdit6.Size = New System.Drawing.Size(205, 18)
        Me.CheckEdit6.StyleController = Me.lycTableSetting
        Me.CheckEdit6.TabIndex = 15
        '
        'chkINAll
        '
        Me.chkINAll.Location = New System.Drawing.Point(7, 361)
        Me.chkINAll.Name = "chkINAll"
        Me.chkINAll.Properties.Caption = "Find Desktop IN Receipt Item"
        Me.chkINAll.Size = New System.Drawing.Size(215, 18)
        Me.chkINAll.StyleController = Me.lycTableSetting
        Me.chkINAll.TabIndex = 12
        '
        'chkOUTALl
        '
        Me.chkOUTALl.Location = New System.Drawing.Point(233, 361)
        Me.chkOUTALl.Name = "chkOUTALl"
        Me.chkOUTALl.Properties.Caption = "Find Desktop Stock OUT"
        Me.chkOUTALl.Size = New System.Drawing.Size(205, 18)
        Me.chkOUTALl.StyleController = Me.lycTableSetting
        Me.chkOUTALl.TabIndex = 15
        '
        'CheckEdit4
        '
        Me.CheckEdit4.Location = New System.Drawing.Point(233, 391)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Caption = "Device Stock Info"
        Me.CheckEdit4.Size = New System.Drawing.Size(205, 18)
        Me.CheckEdit4.StyleController = Me.lycTableSetting
        Me.CheckEdit4.TabIndex = 13
        '
        'CheckEdit9
        '
        Me.CheckEdit9.Location = New System.Drawing.Point(449, 361)
        Me.CheckEdit9.Name = "CheckEdit9"
        Me.CheckEdit9.Properties.Caption = "Desktop Select By Location Info"
        Me.CheckEdit9.Size = New System.Drawing.Size(204, 18)
        Me.CheckEdit9.StyleController = Me.lycTableSetting
        Me.CheckEdit9.TabIndex = 18
        '
        'CheckEdit7
        '
        Me.CheckEdit7.Location = New System.Drawing.Point(449, 391)
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.Caption = "Desktop Stock Info"
        Me.CheckEdit7.Size = New System.Drawing.Size(204, 18)
        Me.CheckEdit7.StyleController = Me.lycTableSetting
        Me.CheckEdit7.TabIndex = 16
        '
        'CheckEdit12
        '
        Me.CheckEdit12.Location = New System.Drawing.Point(664, 361)
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.Caption = "Device Cycle Count Summary Report"
        Me.CheckEdit12.Size = New System.Drawing.Size(224, 18)
        Me.CheckEdit12.StyleController = Me.lycTableSetting
        Me.CheckEdit12.TabIndex = 21
        '
        'CheckEdit10
        '
        Me.CheckEdit10.Location = New System.Drawing.Point(664, 391)
        Me.CheckEdit10.Name = "CheckEdit10"
        Me.CheckEdit10.Properties.Caption = "Device Cycle Count Data"
        Me.CheckEdit10.Size = New System.Drawing.Size(224, 18)
        Me.CheckEdit10.StyleController = Me.lycTableSetting
        Me.CheckEdit10.TabIndex = 19
        '
        'CheckEdit15
        '
        Me.CheckEdit15.Location = New System.Drawing.Point(899, 361)
        Me.CheckEdit15.Name = "CheckEdit15"
        Me.CheckEdit15.Properties.Caption = "Cycle Count Item"
        Me.CheckEdit15.Size = New System.Drawing.Size(188, 18)
        Me.CheckEdit15.StyleController = Me.lycTableSetting
        Me.CheckEdit15.TabIndex = 24
        '
        'CheckEdit13
        '
        Me.CheckEdit13.Location = New System.Drawing.Point(899, 391)
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.Caption = "Cycle Count List"
        Me.CheckEdit13.Size = New System.Drawing.Size(188, 18)
        Me.CheckEdit13.StyleController = Me.lycTableSetting
        Me.CheckEdit13.TabIndex = 22
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 404)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(232, 10)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 31)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl1.TabIndex = 6
        Me.LabelControl1.Text = "Desktop Info"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(10, 100)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl2.TabIndex = 7
        Me.LabelControl2.Text = "Device Info"
        '
        'grpControlPanel
        '
        Me.grpControlPanel.Controls.Add(Me.lblStatus2)
        Me.grpControlPanel.Controls.Add(Me.lblStatus)
        Me.grpControlPanel.Controls.Add(Me.lblDeviceName2)
        Me.grpControlPanel.Controls.Add(Me.lblDeviceName)
        Me.grpControlPanel.ForeColor = System.Drawing.Color.Navy
        Me.grpControlPanel.Location = New System.Drawing.Point(7, 444)
        Me.grpControlPanel.Name = "grpControlPanel"
        Me.grpControlPanel.Size = New System.Drawing.Size(751, 80)
        Me.grpControlPanel.TabIndex = 4
        Me.grpControlPanel.TabStop = False
        Me.grpControlPanel.Text = "Control Panel"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Status"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(55, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Label2"
        '
        'lblNewDevice
        '
        Me.lblNewDevice.AutoSize = True
        Me.lblNewDevice.Location = New System.Drawing.Point(55, 56)
        Me.lblNewDevice.Name = "lblNewDevice"
        Me.lblNewDevice.Size = New System.Drawing.Size(38, 13)
        Me.lblNewDevice.TabIndex = 0
        Me.lblNewDevice.Text = "Label1"
        '
        'lblNewDeviceStatus
        '
        Me.lblNewDeviceStatus.AutoSize = True
        Me.lblNewDeviceStatus.Location = New System.Drawing.Point(55, 79)
        Me.lblNewDeviceStatus.Name = "lblNewDeviceStatus"
        Me.lblNewDeviceStatus.Size = New System.Drawing.Size(38, 13)
        Me.lblNewDeviceStatus.TabIndex = 1
        Me.lblNewDeviceStatus.Text = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(99, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Label3"
        '
        'lblDevStatus2
        '
        Me.lblDevStatus2.AutoSize = True
        Me.lblDevStatus2.Location = New System.Drawing.Point(99, 56)
        Me.lblDevStatus2.Name = "lblDevStatus2"
        Me.lblDevStatus2.Size = New System.Drawing.Size(38, 13)
        Me.lblDevStatus2.TabIndex = 2
        Me.lblDevStatus2.Text = "Status 1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(99, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Label4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Label6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(55, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(55, 171)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Label8"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(157, 125)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(91, 22)
        Me.SimpleButton1.TabIndex = 8
        Me.SimpleButton1.Text = "Open Manager"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Location = New System.Drawing.Point(281, 134)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(123, 21)
        Me.SimpleButton3.TabIndex = 10
        Me.SimpleButton3.Text = "Connect Device"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton6.Location = New System.Drawing.Point(243, 99)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(91, 22)
        Me.SimpleButton6.TabIndex = 15
        Me.SimpleButton6.Text = "Setup data"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SimpleButton5.Location = New System.Drawing.Point(340, 99)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(91, 22)
        Me.SimpleButton5.TabIndex = 16
        Me.SimpleButton5.Text = "Web Service"
        '
        'btnInstallSQLC
        '
        Me.btnInstallSQLC.Location = New System.Drawing.Point(9, 97)
        Me.btnInstallSQLC.Name = "btnInstallSQLC"
        Me.btnInstallSQLC.Size = New System.Drawing.Size(91, 22)
        Me.btnInstallSQLC.TabIndex = 16
        Me.btnInstallSQLC.Text = "Install SQLC"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(8, 20)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl3.TabIndex = 18
        Me.LabelControl3.Text = "Desktop Info"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(7, 7)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(66, 13)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 7
        Me.LabelControl4.Text = "Device Info"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(1036, 55)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(126, 22)
        Me.SimpleButton2.StyleController = Me.LayoutControl1
        Me.SimpleButton2.TabIndex = 14
        Me.SimpleButton2.Text = "Install Web Service"
        '
        'XtraFrmPDACenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1190, 530)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmPDACenter"
        Me.Text = "PDA"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTpDevMgr.ResumeLayout(False)
        CType(Me.lycDevMgr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycDevMgr.ResumeLayout(False)
        CType(Me.gcDevMgr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDevMgr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSystemInformation.ResumeLayout(False)
        Me.grpSystemInformation.PerformLayout()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycGVDevMgr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTpWebConfig.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cmbIP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEncrypt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycServerIP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblEncrypt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTpTableConfig.ResumeLayout(False)
        CType(Me.lycTableSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycTableSetting.ResumeLayout(False)
        CType(Me.chkCCSetAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStkTransSetAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStkInfoSetAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOUTSetAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkINSetAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStkTransSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStkTransSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcOUTSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvOUTSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcStkInfoSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStkInfoSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcCycleCSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCycleCSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcINSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvINSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkINAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOUTALl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpControlPanel.ResumeLayout(False)
        Me.grpControlPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

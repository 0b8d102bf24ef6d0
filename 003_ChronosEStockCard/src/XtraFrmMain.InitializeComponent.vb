' The main window's designer part (InitializeComponent): the navigation bar on the left with its
' groups (operation, sales, purchasing, resource centre, reports, utilities, software info), each
' group's tree in its container, the report buttons above the tab control that holds the screens,
' and the licence strip (days left, activate, buy, extend trial) below it. The trees get their
' nodes from the code (RebuildAllTree, CustomizeLookAndFeel).
Partial Public Class XtraFrmMain

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose releases the components container, which holds the image lists
        ' created with it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.NavBarControl = New DevExpress.XtraNavBar.NavBarControl
        Me.SideSplitter = New DevExpress.XtraEditors.SplitterControl
        Me.XtraTabControlMain = New DevExpress.XtraTab.XtraTabControl
        Me.pnlReportControl = New DevExpress.XtraEditors.PanelControl
        Me.lyReportMain = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.cmdPreview = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdMaxView = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSaveLayout = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton
        Me.chkPrintDetail = New DevExpress.XtraEditors.CheckEdit
        Me.chkPrintAll = New DevExpress.XtraEditors.CheckEdit
        Me.lycBottomLicense = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lblRemainDays = New DevExpress.XtraEditors.LabelControl
        Me.btnActivate = New DevExpress.XtraEditors.SimpleButton
        Me.btnBuy = New DevExpress.XtraEditors.SimpleButton
        Me.btnExtendTrial = New DevExpress.XtraEditors.SimpleButton
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.bgServerCon = New System.ComponentModel.BackgroundWorker
        Me.imgRC = New System.Windows.Forms.ImageList(Me.components)
        Me.imgUtil = New System.Windows.Forms.ImageList(Me.components)
        Me.imgReport = New System.Windows.Forms.ImageList(Me.components)
        ' Trees and the containers of the navigation groups.
        Me.tvOperation = New System.Windows.Forms.TreeView
        Me.tvSales = New System.Windows.Forms.TreeView
        Me.tvPurchasing = New System.Windows.Forms.TreeView
        Me.tvRC = New System.Windows.Forms.TreeView
        Me.tvreport = New System.Windows.Forms.TreeView
        Me.tvUtil = New System.Windows.Forms.TreeView
        Me.NavBarGrpContainerOp = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.NavBarGroupControlContainerSales = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.NavBarGroupControlContainerPurchase = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.NavBarGrpContainerRC = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.NavBarGrpContainerReport = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.NavBarGrpContainerUtil = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.LayoutControlSales = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlPurchasing = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lyReportTree = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        ' Navigation groups.
        Me.NavBarGroupOperation = New DevExpress.XtraNavBar.NavBarGroup("Operation")
        Me.NavBarGroupSales = New DevExpress.XtraNavBar.NavBarGroup("Sales")
        Me.NavBarGroupPurchasing = New DevExpress.XtraNavBar.NavBarGroup("Purchasing")
        Me.NavBarGroupRc = New DevExpress.XtraNavBar.NavBarGroup("Resource Center")
        Me.NavBarGroupReport = New DevExpress.XtraNavBar.NavBarGroup("Reports")
        Me.NavBarGroupUtilities = New DevExpress.XtraNavBar.NavBarGroup("Utilities")
        Me.NavBarGroupSoftwareInfo = New DevExpress.XtraNavBar.NavBarGroup("Software Info")
        Me.NavGroupSoftwareInfo = Me.NavBarGroupSoftwareInfo
        ' Navigation links.
        Me.nvItemMaster = New DevExpress.XtraNavBar.NavBarItem("Items")
        Me.nvItemCategory = New DevExpress.XtraNavBar.NavBarItem("Item Category")
        Me.nvItemGroup = New DevExpress.XtraNavBar.NavBarItem("Item Group")
        Me.nvItemSellPrice = New DevExpress.XtraNavBar.NavBarItem("Item Selling Price")
        Me.nvItemPurchasePrice = New DevExpress.XtraNavBar.NavBarItem("Item Purchase Price")
        Me.nvCustomer = New DevExpress.XtraNavBar.NavBarItem("Customers")
        Me.nvPacking = New DevExpress.XtraNavBar.NavBarItem("Packing")
        Me.nvUOM = New DevExpress.XtraNavBar.NavBarItem("Unit of Measure")
        Me.nvSupplier = New DevExpress.XtraNavBar.NavBarItem("Suppliers")
        Me.nvSrTxnType = New DevExpress.XtraNavBar.NavBarItem("Transaction Types")
        Me.nvLocation = New DevExpress.XtraNavBar.NavBarItem("Locations")
        Me.nvSystemSetting = New DevExpress.XtraNavBar.NavBarItem("System Setting")
        Me.nvCompanyProfile = New DevExpress.XtraNavBar.NavBarItem("Company Profile")
        Me.nvAlertConfig = New DevExpress.XtraNavBar.NavBarItem("Alert Configuration")
        Me.NvUserManager = New DevExpress.XtraNavBar.NavBarItem("User Manager")
        Me.nvLabelDesigner = New DevExpress.XtraNavBar.NavBarItem("Label Designer")
        Me.NvLabelListing = New DevExpress.XtraNavBar.NavBarItem("Label Listing")
        Me.NvInventoryReport = New DevExpress.XtraNavBar.NavBarItem("Inventory Report")
        Me.NvAlertViewer = New DevExpress.XtraNavBar.NavBarItem("Alert Messages")
        Me.nvDataArchive = New DevExpress.XtraNavBar.NavBarItem("Backup and Restore")
        Me.NvImport = New DevExpress.XtraNavBar.NavBarItem("Import")
        Me.nvExport = New DevExpress.XtraNavBar.NavBarItem("Export")
        Me.nvInstallSampleDatabase = New DevExpress.XtraNavBar.NavBarItem("Install Sample Database")
        Me.nvCheckForUpdate = New DevExpress.XtraNavBar.NavBarItem("Check for Update")
        Me.nvUpgradeProduct = New DevExpress.XtraNavBar.NavBarItem("Upgrade")
        Me.nvProductRegister = New DevExpress.XtraNavBar.NavBarItem("Register / Activate")
        Me.nvDeactivate = New DevExpress.XtraNavBar.NavBarItem("Deactivate")
        Me.nvHelp = New DevExpress.XtraNavBar.NavBarItem("Help")
        Me.nvKnowledgeBase = New DevExpress.XtraNavBar.NavBarItem("Knowledge Base")
        Me.nvTutorial = New DevExpress.XtraNavBar.NavBarItem("Tutorial")
        Me.nvAboutDialog = New DevExpress.XtraNavBar.NavBarItem("About")
        Me.SuspendLayout()
        '
        'trees: each fills its group's container (sales, purchasing and reports through a layout)
        '
        Me.tvOperation.Name = "tvOperation"
        Me.tvSales.Name = "tvSales"
        Me.tvPurchasing.Name = "tvPurchasing"
        Me.tvRC.Name = "tvRC"
        Me.tvRC.ImageList = Me.imgRC
        Me.tvreport.Name = "tvreport"
        Me.tvreport.ImageList = Me.imgReport
        Me.tvUtil.Name = "tvUtil"
        Me.tvUtil.ImageList = Me.imgUtil
        For Each tv As TreeView In New TreeView() {Me.tvOperation, Me.tvRC, Me.tvUtil}
            tv.Dock = DockStyle.Fill
        Next
        Me.NavBarGrpContainerOp.Controls.Add(Me.tvOperation)
        Me.NavBarGrpContainerRC.Controls.Add(Me.tvRC)
        Me.NavBarGrpContainerUtil.Controls.Add(Me.tvUtil)
        Me.LayoutControlSales.Root = Me.LayoutControlGroup2
        Me.LayoutControlItem5 = Me.LayoutControlGroup2.AddItem(String.Empty, Me.tvSales)
        Me.LayoutControlPurchasing.Root = Me.LayoutControlGroup5
        Me.LayoutControlItem7 = Me.LayoutControlGroup5.AddItem(String.Empty, Me.tvPurchasing)
        Me.lyReportTree.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem1 = Me.LayoutControlGroup1.AddItem(String.Empty, Me.tvreport)
        For Each lc As DevExpress.XtraLayout.LayoutControl In New DevExpress.XtraLayout.LayoutControl() {Me.LayoutControlSales, Me.LayoutControlPurchasing, Me.lyReportTree}
            lc.Dock = DockStyle.Fill
        Next
        Me.NavBarGroupControlContainerSales.Controls.Add(Me.LayoutControlSales)
        Me.NavBarGroupControlContainerPurchase.Controls.Add(Me.LayoutControlPurchasing)
        Me.NavBarGrpContainerReport.Controls.Add(Me.lyReportTree)
        '
        'NavBarControl
        '
        Me.NavBarControl.Name = "NavBarControl"
        Me.NavBarControl.Dock = DockStyle.Left
        Me.NavBarControl.Width = 230
        Me.NavBarControl.PaintStyleKind = DevExpress.XtraNavBar.NavBarViewKind.NavigationPane
        Me.NavBarControl.Groups.AddRange(New DevExpress.XtraNavBar.NavBarGroup() {Me.NavBarGroupOperation, Me.NavBarGroupSales, Me.NavBarGroupPurchasing, Me.NavBarGroupRc, Me.NavBarGroupReport, Me.NavBarGroupUtilities, Me.NavBarGroupSoftwareInfo})
        Me.NavBarControl.Items.AddRange(New DevExpress.XtraNavBar.NavBarItem() {Me.nvItemMaster, Me.nvItemCategory, Me.nvItemGroup, Me.nvItemSellPrice, Me.nvItemPurchasePrice, Me.nvCustomer, Me.nvPacking, Me.nvUOM, Me.nvSupplier, Me.nvSrTxnType, Me.nvLocation, Me.nvSystemSetting, Me.nvCompanyProfile, Me.nvAlertConfig, Me.NvUserManager, Me.nvLabelDesigner, Me.NvLabelListing, Me.NvInventoryReport, Me.NvAlertViewer, Me.nvDataArchive, Me.NvImport, Me.nvExport, Me.nvInstallSampleDatabase, Me.nvCheckForUpdate, Me.nvUpgradeProduct, Me.nvProductRegister, Me.nvDeactivate, Me.nvHelp, Me.nvKnowledgeBase, Me.nvTutorial, Me.nvAboutDialog})
        Me.NavBarControl.Controls.AddRange(New Control() {Me.NavBarGrpContainerOp, Me.NavBarGroupControlContainerSales, Me.NavBarGroupControlContainerPurchase, Me.NavBarGrpContainerRC, Me.NavBarGrpContainerReport, Me.NavBarGrpContainerUtil})
        Me.NavBarGroupOperation.Name = "NavBarGroupOperation"
        Me.NavBarGroupOperation.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupOperation.ControlContainer = Me.NavBarGrpContainerOp
        Me.NavBarGroupOperation.Expanded = True
        Me.NavBarGroupSales.Name = "NavBarGroupSales"
        Me.NavBarGroupSales.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupSales.ControlContainer = Me.NavBarGroupControlContainerSales
        Me.NavBarGroupPurchasing.Name = "NavBarGroupPurchasing"
        Me.NavBarGroupPurchasing.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupPurchasing.ControlContainer = Me.NavBarGroupControlContainerPurchase
        Me.NavBarGroupRc.Name = "NavBarGroupRc"
        Me.NavBarGroupRc.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupRc.ControlContainer = Me.NavBarGrpContainerRC
        Me.NavBarGroupReport.Name = "NavBarGroupReport"
        Me.NavBarGroupReport.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupReport.ControlContainer = Me.NavBarGrpContainerReport
        Me.NavBarGroupUtilities.Name = "NavBarGroupUtilities"
        Me.NavBarGroupUtilities.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.ControlContainer
        Me.NavBarGroupUtilities.ControlContainer = Me.NavBarGrpContainerUtil
        Me.NavBarGroupSoftwareInfo.Name = "NavBarGroupSoftwareInfo"
        Me.NavBarGroupSoftwareInfo.ItemLinks.AddRange(New DevExpress.XtraNavBar.NavBarItemLink() {New DevExpress.XtraNavBar.NavBarItemLink(Me.nvHelp), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvKnowledgeBase), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvTutorial), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvCheckForUpdate), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvUpgradeProduct), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvProductRegister), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvDeactivate), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvInstallSampleDatabase), New DevExpress.XtraNavBar.NavBarItemLink(Me.nvAboutDialog)})
        '
        'SideSplitter
        '
        Me.SideSplitter.Name = "SideSplitter"
        Me.SideSplitter.Dock = DockStyle.Left
        '
        'pnlReportControl: the report buttons, shown while a report tab is selected
        '
        Me.cmdPreview.Text = "Preview"
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdClose.Text = "Close"
        Me.cmdMaxView.Text = "Max View"
        Me.cmdSaveLayout.Text = "Columns"
        Me.SimpleButton1.Visible = False
        Me.chkPrintDetail.Text = "Print detail"
        Me.chkPrintAll.Text = "Print all"
        Me.lyReportMain.Root = Me.LayoutControlGroup3
        Me.lyReportMain.Dock = DockStyle.Fill
        For Each c As Control In New Control() {Me.cmdPreview, Me.cmdRefresh, Me.cmdMaxView, Me.cmdSaveLayout, Me.chkPrintDetail, Me.chkPrintAll, Me.cmdClose}
            Me.LayoutControlGroup3.AddItem(String.Empty, c)
        Next
        Me.LayoutControlGroup4 = Me.LayoutControlGroup3
        Me.LayoutControlItem6 = CType(Me.LayoutControlGroup3.Items(0), DevExpress.XtraLayout.LayoutControlItem)
        Me.pnlReportControl.Name = "pnlReportControl"
        Me.pnlReportControl.Dock = DockStyle.Top
        Me.pnlReportControl.Height = 40
        Me.pnlReportControl.Visible = False
        Me.pnlReportControl.Controls.Add(Me.lyReportMain)
        '
        'XtraTabControlMain: one page per open screen or report
        '
        Me.XtraTabControlMain.Name = "XtraTabControlMain"
        Me.XtraTabControlMain.Dock = DockStyle.Fill
        '
        'lycBottomLicense: the trial's days left and the activate, buy and extend buttons
        '
        Me.lblRemainDays.Name = "lblRemainDays"
        Me.btnActivate.Text = "Activate"
        Me.btnBuy.Text = "Buy"
        Me.btnExtendTrial.Text = "Extend Trial"
        Me.lycBottomLicense.Root = Me.LayoutControlGroup6
        Me.lycBottomLicense.Dock = DockStyle.Bottom
        Me.lycBottomLicense.Height = 34
        Me.lycctrlRemainDays = Me.LayoutControlGroup6.AddItem("Days left", Me.lblRemainDays)
        Me.lycctrlActivate = Me.LayoutControlGroup6.AddItem(String.Empty, Me.btnActivate)
        Me.LayoutControlItem2 = Me.LayoutControlGroup6.AddItem(String.Empty, Me.btnBuy)
        Me.LayoutControlItem3 = Me.LayoutControlGroup6.AddItem(String.Empty, Me.btnExtendTrial)
        Me.LayoutControlGroup6.AddItem(Me.EmptySpaceItem1)
        '
        'bgServerCon: checks the database server in the background
        '
        Me.bgServerCon.WorkerReportsProgress = True
        Me.bgServerCon.WorkerSupportsCancellation = True
        '
        'XtraFrmMain
        '
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.XtraTabControlMain)
        Me.Controls.Add(Me.pnlReportControl)
        Me.Controls.Add(Me.lycBottomLicense)
        Me.Controls.Add(Me.SideSplitter)
        Me.Controls.Add(Me.NavBarControl)
        Me.KeyPreview = True
        Me.Name = "XtraFrmMain"
        Me.Text = "eStockCard"
        Me.ResumeLayout(False)

    End Sub

End Class

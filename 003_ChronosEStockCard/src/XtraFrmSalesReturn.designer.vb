Partial Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelLeft As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents glkServices As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdMultipleItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkItem As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustPo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoBillTo As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCustTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkPaymentTerm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents spnReserveCol12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dtpReserveCol10 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtReserveCol8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdEditColName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelLeft = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
        Me.txtSoNo = New DevExpress.XtraEditors.TextEdit
        Me.txtCustPo = New DevExpress.XtraEditors.TextEdit
        Me.MemoBillTo = New DevExpress.XtraEditors.MemoEdit
        Me.txtCustTelNo = New DevExpress.XtraEditors.TextEdit
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit
        Me.cmdEditColName = New DevExpress.XtraEditors.SimpleButton
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdCustomerFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.glkCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.lycR14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCustName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LycPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcSTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDeliveryDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDeliveryQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReturnQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcreason = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcAction = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSerialNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.txtSearchSoNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkSoReturnNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycItemSearhQuote = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycitemSearchCust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItembtnSearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemBtnASearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchSO = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtrevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lcyHyperLinkAddInfo = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lycHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.lycItemDateTime1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemMemoEdit15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcDel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTSONO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycGridTxnList = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemSalesInCharge = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcIDX = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepReason = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.gcStockLocation = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSearchLoc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcProduceDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcExpiryDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcBatchNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLotNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcWoNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcPacking = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcProdStage = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.XtraTabInventory = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPgInventory = New DevExpress.XtraTab.XtraTabPage
        Me.XtraTabPgNonInventory = New DevExpress.XtraTab.XtraTabPage
        Me.lycTabInventoryNonInventory = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcNonInventory = New DevExpress.XtraGrid.GridControl
        Me.gvNonInventory = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepDeleteNonInventory = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcNonInventoryReturnQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmdAutoIN = New DevExpress.XtraEditors.SimpleButton
        Me.lycAutoIN = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepSelectLoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepEmptyText = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.gcGenSerialNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcMoredesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.gcNonMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepNonMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.glkOperationTask = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycOperationTask = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtReturnAmount = New DevExpress.XtraEditors.TextEdit
        Me.lycReturnAmout = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdChooseInvoice = New DevExpress.XtraEditors.SimpleButton
        Me.lcyChooseInvoice = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanelLeft})
        '
        'DockPanelLeft
        '
        Me.DockPanelLeft.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanelLeft.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanelLeft.Name = "DockPanelLeft"
        Me.DockPanelLeft.Options.ShowCloseButton = False
        Me.DockPanelLeft.Size = New System.Drawing.Size(260, 600)
        Me.DockPanelLeft.Text = "Sales Return List"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.sccQuotation)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'sccQuotation
        '
        Me.sccQuotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccQuotation.Horizontal = False
        Me.sccQuotation.Name = "sccQuotation"
        Me.sccQuotation.Panel1.Controls.Add(Me.lycSearch)
        Me.sccQuotation.Panel2.Controls.Add(Me.lycListing)
        Me.sccQuotation.SplitterPosition = 190
        '
        'XtraTabInventory
        '
        Me.XtraTabInventory.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPgInventory, Me.XtraTabPgNonInventory})
        Me.XtraTabInventory.SelectedTabPage = Me.XtraTabPgInventory
        Me.XtraTabPgInventory.Name = "XtraTabPgInventory"
        Me.XtraTabPgInventory.Text = "Inventory"
        Me.XtraTabPgNonInventory.Name = "XtraTabPgNonInventory"
        Me.XtraTabPgNonInventory.Text = "Non Inventory"
        Me.XtraTabPgInventory.Controls.Add(Me.gc)
        Me.gc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabPgNonInventory.Controls.Add(Me.gcNonInventory)
        Me.gcNonInventory.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.LabelControl4)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.glkServices)
        Me.lycMain.Controls.Add(Me.cmdMultipleItem)
        Me.lycMain.Controls.Add(Me.glkItem)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.txtSoNo)
        Me.lycMain.Controls.Add(Me.txtCustPo)
        Me.lycMain.Controls.Add(Me.MemoBillTo)
        Me.lycMain.Controls.Add(Me.txtCustTelNo)
        Me.lycMain.Controls.Add(Me.glkPaymentTerm)
        Me.lycMain.Controls.Add(Me.spnReserveCol12)
        Me.lycMain.Controls.Add(Me.spnReserveCol11)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.txtReserveCol8)
        Me.lycMain.Controls.Add(Me.txtReserveCol7)
        Me.lycMain.Controls.Add(Me.txtReserveCol6)
        Me.lycMain.Controls.Add(Me.txtReserveCol5)
        Me.lycMain.Controls.Add(Me.cmdEditColName)
        Me.lycMain.Controls.Add(Me.txtReserveCol4)
        Me.lycMain.Controls.Add(Me.txtReserveCol3)
        Me.lycMain.Controls.Add(Me.txtReserveCol2)
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.cmdConfirm)
        Me.lycMain.Controls.Add(Me.cmdVoid)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdCustomerFilter)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.glkCustomer)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdMultipleServices)
        Me.lycMain.Controls.Add(Me.txtrevision)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.MemoReserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.XtraTabInventory)
        Me.lycMain.Controls.Add(Me.cmdAutoIN)
        Me.lycMain.Controls.Add(Me.glkOperationTask)
        Me.lycMain.Controls.Add(Me.txtReturnAmount)
        Me.lycMain.Controls.Add(Me.cmdEditDoc)
        Me.lycMain.Controls.Add(Me.cmdChooseInvoice)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem28.Control = Me.txtFaxNo
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem28.Text = "Fax No"
        Me.LayoutControlItem1.Control = Me.ChkShipSameBill
        Me.LayoutControlItem1.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem1.TextVisible = False
        Me.LayoutControlItem24.Control = Me.LabelControl4
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem24.TextVisible = False
        Me.LayoutControlItem4.Control = Me.lblLine
        Me.LayoutControlItem4.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem13.Control = Me.MemoRemark
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem13.Text = "Remark"
        Me.LayoutControlItem42.Control = Me.glkServices
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 108)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem42.Text = "Services"
        Me.LayoutControlItem12.Control = Me.cmdMultipleItem
        Me.LayoutControlItem12.Location = New System.Drawing.Point(380, 108)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem12.TextVisible = False
        Me.LayoutControlItem7.Control = Me.glkItem
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "Item"
        Me.LayoutControlItem14.Control = Me.dtTxnDate
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Txn Date"
        Me.lycItemSearchStatus.Control = Me.txtStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(0, 156)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.LayoutControlItem27.Control = Me.txtTxnNo
        Me.LayoutControlItem27.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem27.Text = "Txn No"
        Me.LayoutControlItem31.Control = Me.glkCurrency
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem31.Text = "Currency"
        Me.LayoutControlItem32.Control = Me.txtSoNo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(380, 180)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "So No"
        Me.LayoutControlItem34.Control = Me.txtCustPo
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem34.Text = "Cust Po"
        Me.LayoutControlItem8.Control = Me.MemoBillTo
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 228)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem8.Text = "Bill To"
        Me.LayoutControlItem26.Control = Me.txtCustTelNo
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Cust Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 288)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlItem36.Control = Me.spnReserveCol12
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.Text = "Reserve Col12"
        Me.LayoutControlItem29.Control = Me.spnReserveCol11
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Reserve Col11"
        Me.LayoutControlItem38.Control = Me.dtpReserveCol10
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem38.Text = "Reserve Col10"
        Me.LayoutControlItem18.Control = Me.txtReserveCol8
        Me.LayoutControlItem18.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem18.Text = "Reserve Col8"
        Me.LayoutControlItem23.Control = Me.txtReserveCol7
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.Text = "Reserve Col7"
        Me.LayoutControlItem9.Control = Me.txtReserveCol6
        Me.LayoutControlItem9.Location = New System.Drawing.Point(380, 360)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem9.Text = "Reserve Col6"
        Me.LayoutControlItem5.Control = Me.txtReserveCol5
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem5.Text = "Reserve Col5"
        Me.LayoutControlItem37.Control = Me.cmdEditColName
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 384)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem37.TextVisible = False
        Me.LayoutControlItem43.Control = Me.txtReserveCol4
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 408)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Reserve Col4"
        Me.LayoutControlItem44.Control = Me.txtReserveCol3
        Me.LayoutControlItem44.Location = New System.Drawing.Point(380, 408)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem44.Text = "Reserve Col3"
        Me.LayoutControlItem45.Control = Me.txtReserveCol2
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 432)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem45.Text = "Reserve Col2"
        Me.LayoutControlItem2.Control = Me.txtReserveCol1
        Me.LayoutControlItem2.Location = New System.Drawing.Point(380, 432)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem2.Text = "Reserve Col1"
        Me.LayoutControlItem17.Control = Me.cmdConfirm
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 456)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlItem19.Control = Me.cmdVoid
        Me.LayoutControlItem19.Location = New System.Drawing.Point(380, 456)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlItem10.Control = Me.cmdSave
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 480)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem10.TextVisible = False
        Dim lyItemcmdCustomerFilter As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdCustomerFilter.Control = Me.cmdCustomerFilter
        lyItemcmdCustomerFilter.Location = New System.Drawing.Point(380, 480)
        lyItemcmdCustomerFilter.Name = "lyItemcmdCustomerFilter"
        lyItemcmdCustomerFilter.Size = New System.Drawing.Size(380, 26)
        lyItemcmdCustomerFilter.TextVisible = False
        Dim lyItemcmdClose As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdClose.Control = Me.cmdClose
        lyItemcmdClose.Location = New System.Drawing.Point(0, 504)
        lyItemcmdClose.Name = "lyItemcmdClose"
        lyItemcmdClose.Size = New System.Drawing.Size(380, 26)
        lyItemcmdClose.TextVisible = False
        Dim lyItemcmdShowCustForm As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdShowCustForm.Control = Me.cmdShowCustForm
        lyItemcmdShowCustForm.Location = New System.Drawing.Point(380, 504)
        lyItemcmdShowCustForm.Name = "lyItemcmdShowCustForm"
        lyItemcmdShowCustForm.Size = New System.Drawing.Size(380, 26)
        lyItemcmdShowCustForm.TextVisible = False
        Dim lyItemcboAttentionTo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcboAttentionTo.Control = Me.cboAttentionTo
        lyItemcboAttentionTo.Location = New System.Drawing.Point(0, 528)
        lyItemcboAttentionTo.Name = "lyItemcboAttentionTo"
        lyItemcboAttentionTo.Size = New System.Drawing.Size(380, 24)
        lyItemcboAttentionTo.Text = "Attention To"
        Dim lyItemcmdPrint As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdPrint.Control = Me.cmdPrint
        lyItemcmdPrint.Location = New System.Drawing.Point(380, 528)
        lyItemcmdPrint.Name = "lyItemcmdPrint"
        lyItemcmdPrint.Size = New System.Drawing.Size(380, 26)
        lyItemcmdPrint.TextVisible = False
        Dim lyItemglkCustomer As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkCustomer.Control = Me.glkCustomer
        lyItemglkCustomer.Location = New System.Drawing.Point(0, 552)
        lyItemglkCustomer.Name = "lyItemglkCustomer"
        lyItemglkCustomer.Size = New System.Drawing.Size(380, 24)
        lyItemglkCustomer.Text = "Customer"
        Dim lyItemcmdClear As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdClear.Control = Me.cmdClear
        lyItemcmdClear.Location = New System.Drawing.Point(380, 552)
        lyItemcmdClear.Name = "lyItemcmdClear"
        lyItemcmdClear.Size = New System.Drawing.Size(380, 26)
        lyItemcmdClear.TextVisible = False
        Dim lyItemcmdMultipleServices As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdMultipleServices.Control = Me.cmdMultipleServices
        lyItemcmdMultipleServices.Location = New System.Drawing.Point(0, 576)
        lyItemcmdMultipleServices.Name = "lyItemcmdMultipleServices"
        lyItemcmdMultipleServices.Size = New System.Drawing.Size(380, 26)
        lyItemcmdMultipleServices.TextVisible = False
        Dim lyItemtxtrevision As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtrevision.Control = Me.txtrevision
        lyItemtxtrevision.Location = New System.Drawing.Point(380, 576)
        lyItemtxtrevision.Name = "lyItemtxtrevision"
        lyItemtxtrevision.Size = New System.Drawing.Size(380, 24)
        lyItemtxtrevision.Text = "Txtrevision"
        Dim lyItemHyperLinkAddMoreInfo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemHyperLinkAddMoreInfo.Control = Me.HyperLinkAddMoreInfo
        lyItemHyperLinkAddMoreInfo.Location = New System.Drawing.Point(0, 600)
        lyItemHyperLinkAddMoreInfo.Name = "lyItemHyperLinkAddMoreInfo"
        lyItemHyperLinkAddMoreInfo.Size = New System.Drawing.Size(380, 24)
        lyItemHyperLinkAddMoreInfo.TextVisible = False
        Me.lycHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycHyperLinkAttachment.Location = New System.Drawing.Point(380, 600)
        Me.lycHyperLinkAttachment.Name = "lycHyperLinkAttachment"
        Me.lycHyperLinkAttachment.Size = New System.Drawing.Size(380, 24)
        Me.lycHyperLinkAttachment.TextVisible = False
        Dim lyItemdtpReserveCol9 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemdtpReserveCol9.Control = Me.dtpReserveCol9
        lyItemdtpReserveCol9.Location = New System.Drawing.Point(0, 624)
        lyItemdtpReserveCol9.Name = "lyItemdtpReserveCol9"
        lyItemdtpReserveCol9.Size = New System.Drawing.Size(380, 24)
        lyItemdtpReserveCol9.Text = "Reserve Col9"
        Dim lyItemMemoReserveCol15 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemMemoReserveCol15.Control = Me.MemoReserveCol15
        lyItemMemoReserveCol15.Location = New System.Drawing.Point(0, 648)
        lyItemMemoReserveCol15.Name = "lyItemMemoReserveCol15"
        lyItemMemoReserveCol15.Size = New System.Drawing.Size(760, 60)
        lyItemMemoReserveCol15.Text = "Reserve Col15"
        Dim lyItemspnReserveCol14 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol14.Control = Me.spnReserveCol14
        lyItemspnReserveCol14.Location = New System.Drawing.Point(0, 708)
        lyItemspnReserveCol14.Name = "lyItemspnReserveCol14"
        lyItemspnReserveCol14.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol14.Text = "Reserve Col14"
        Dim lyItemspnReserveCol13 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol13.Control = Me.spnReserveCol13
        lyItemspnReserveCol13.Location = New System.Drawing.Point(380, 708)
        lyItemspnReserveCol13.Name = "lyItemspnReserveCol13"
        lyItemspnReserveCol13.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol13.Text = "Reserve Col13"
        Me.lycItemSalesInCharge.Control = Me.glkSalesInCharge
        Me.lycItemSalesInCharge.Location = New System.Drawing.Point(0, 732)
        Me.lycItemSalesInCharge.Name = "lycItemSalesInCharge"
        Me.lycItemSalesInCharge.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSalesInCharge.Text = "Sales In Charge"
        Dim lyItemXtraTabInventory As New DevExpress.XtraLayout.LayoutControlItem
        lyItemXtraTabInventory.Control = Me.XtraTabInventory
        lyItemXtraTabInventory.Location = New System.Drawing.Point(0, 756)
        lyItemXtraTabInventory.Name = "lyItemXtraTabInventory"
        lyItemXtraTabInventory.Size = New System.Drawing.Size(760, 300)
        lyItemXtraTabInventory.TextVisible = False
        Me.lycAutoIN.Control = Me.cmdAutoIN
        Me.lycAutoIN.Location = New System.Drawing.Point(0, 1056)
        Me.lycAutoIN.Name = "lycAutoIN"
        Me.lycAutoIN.Size = New System.Drawing.Size(380, 26)
        Me.lycAutoIN.TextVisible = False
        Me.lycOperationTask.Control = Me.glkOperationTask
        Me.lycOperationTask.Location = New System.Drawing.Point(380, 1056)
        Me.lycOperationTask.Name = "lycOperationTask"
        Me.lycOperationTask.Size = New System.Drawing.Size(380, 24)
        Me.lycOperationTask.Text = "Operation Task"
        Dim lyItemtxtReturnAmount As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReturnAmount.Control = Me.txtReturnAmount
        lyItemtxtReturnAmount.Location = New System.Drawing.Point(0, 1080)
        lyItemtxtReturnAmount.Name = "lyItemtxtReturnAmount"
        lyItemtxtReturnAmount.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReturnAmount.Text = "Return Amount"
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(380, 1080)
        Me.lycEditDoc.Name = "lycEditDoc"
        Me.lycEditDoc.Size = New System.Drawing.Size(380, 26)
        Me.lycEditDoc.TextVisible = False
        Me.lcyChooseInvoice.Control = Me.cmdChooseInvoice
        Me.lcyChooseInvoice.Location = New System.Drawing.Point(0, 1104)
        Me.lcyChooseInvoice.Name = "lcyChooseInvoice"
        Me.lcyChooseInvoice.Size = New System.Drawing.Size(380, 26)
        Me.lcyChooseInvoice.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem28, Me.LayoutControlItem1, Me.LayoutControlItem24, Me.LayoutControlItem4, Me.LayoutControlItem13, Me.LayoutControlItem42, Me.LayoutControlItem12, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.lycItemSearchStatus, Me.LayoutControlItem27, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.LayoutControlItem8, Me.LayoutControlItem26, Me.LycPaymentTerm, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.LayoutControlItem38, Me.LayoutControlItem18, Me.LayoutControlItem23, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.LayoutControlItem37, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem2, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem10, lyItemcmdCustomerFilter, lyItemcmdClose, lyItemcmdShowCustForm, lyItemcboAttentionTo, lyItemcmdPrint, lyItemglkCustomer, lyItemcmdClear, lyItemcmdMultipleServices, lyItemtxtrevision, lyItemHyperLinkAddMoreInfo, Me.lycHyperLinkAttachment, lyItemdtpReserveCol9, lyItemMemoReserveCol15, lyItemspnReserveCol14, lyItemspnReserveCol13, Me.lycItemSalesInCharge, lyItemXtraTabInventory, Me.lycAutoIN, Me.lycOperationTask, lyItemtxtReturnAmount, Me.lycEditDoc, Me.lcyChooseInvoice})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lycSearch
        '
        Me.lycSearch.Controls.Add(Me.txtSearchSoNo)
        Me.lycSearch.Controls.Add(Me.cmdASearch)
        Me.lycSearch.Controls.Add(Me.cmdSearch)
        Me.lycSearch.Controls.Add(Me.cboStatus)
        Me.lycSearch.Controls.Add(Me.glkSearchCustomer)
        Me.lycSearch.Controls.Add(Me.glkSoReturnNo)
        Me.lycSearch.Controls.Add(Me.cmbSearchBy)
        Me.lycSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycSearch.Name = "lycSearch"
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Me.lycItemSearchSO.Control = Me.txtSearchSoNo
        Me.lycItemSearchSO.Location = New System.Drawing.Point(0, 0)
        Me.lycItemSearchSO.Name = "lycItemSearchSO"
        Me.lycItemSearchSO.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchSO.Text = "Search So No"
        Me.lycItemBtnASearch.Control = Me.cmdASearch
        Me.lycItemBtnASearch.Location = New System.Drawing.Point(380, 0)
        Me.lycItemBtnASearch.Name = "lycItemBtnASearch"
        Me.lycItemBtnASearch.Size = New System.Drawing.Size(380, 26)
        Me.lycItemBtnASearch.TextVisible = False
        Me.lycitemSearchCust.Control = Me.cmdSearch
        Me.lycitemSearchCust.Location = New System.Drawing.Point(0, 24)
        Me.lycitemSearchCust.Name = "lycitemSearchCust"
        Me.lycitemSearchCust.Size = New System.Drawing.Size(380, 26)
        Me.lycitemSearchCust.TextVisible = False
        Dim lyItemcboStatus As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcboStatus.Control = Me.cboStatus
        lyItemcboStatus.Location = New System.Drawing.Point(380, 24)
        lyItemcboStatus.Name = "lyItemcboStatus"
        lyItemcboStatus.Size = New System.Drawing.Size(380, 24)
        lyItemcboStatus.Text = "Status"
        Dim lyItemglkSearchCustomer As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkSearchCustomer.Control = Me.glkSearchCustomer
        lyItemglkSearchCustomer.Location = New System.Drawing.Point(0, 48)
        lyItemglkSearchCustomer.Name = "lyItemglkSearchCustomer"
        lyItemglkSearchCustomer.Size = New System.Drawing.Size(380, 24)
        lyItemglkSearchCustomer.Text = "Search Customer"
        Dim lyItemglkSoReturnNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkSoReturnNo.Control = Me.glkSoReturnNo
        lyItemglkSoReturnNo.Location = New System.Drawing.Point(380, 48)
        lyItemglkSoReturnNo.Name = "lyItemglkSoReturnNo"
        lyItemglkSoReturnNo.Size = New System.Drawing.Size(380, 24)
        lyItemglkSoReturnNo.Text = "So Return No"
        Dim lyItemcmbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmbSearchBy.Control = Me.cmbSearchBy
        lyItemcmbSearchBy.Location = New System.Drawing.Point(0, 72)
        lyItemcmbSearchBy.Name = "lyItemcmbSearchBy"
        lyItemcmbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcmbSearchBy.Text = "Search By"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemSearchSO, Me.lycItemBtnASearch, Me.lycitemSearchCust, lyItemcboStatus, lyItemglkSearchCustomer, lyItemglkSoReturnNo, lyItemcmbSearchBy})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lycListing
        '
        Me.lycListing.Controls.Add(Me.gcTxnList)
        Me.lycListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycListing.Name = "lycListing"
        Me.lycListing.Root = Me.LayoutControlGroup7
        Me.lycGridTxnList.Control = Me.gcTxnList
        Me.lycGridTxnList.Location = New System.Drawing.Point(0, 0)
        Me.lycGridTxnList.Name = "lycGridTxnList"
        Me.lycGridTxnList.Size = New System.Drawing.Size(760, 300)
        Me.lycGridTxnList.TextVisible = False
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycGridTxnList})
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'Editors, buttons, lookups and grids
        '
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.ChkShipSameBill.Name = "ChkShipSameBill"
        Me.ChkShipSameBill.Properties.Caption = "Ship Same Bill"
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = ""
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Text = ""
        Me.MemoRemark.Name = "MemoRemark"
        Me.glkServices.Name = "glkServices"
        Me.glkServices.Properties.View = Me.GridView5
        Me.cmdMultipleItem.Name = "cmdMultipleItem"
        Me.cmdMultipleItem.Text = "Multiple Item"
        Me.glkItem.Name = "glkItem"
        Me.glkItem.Properties.View = Me.GridView1
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtStatus.Name = "txtStatus"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.glkCurrency.Name = "glkCurrency"
        Me.txtSoNo.Name = "txtSoNo"
        Me.txtCustPo.Name = "txtCustPo"
        Me.MemoBillTo.Name = "MemoBillTo"
        Me.txtCustTelNo.Name = "txtCustTelNo"
        Me.glkPaymentTerm.Name = "glkPaymentTerm"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.spnReserveCol11.Name = "spnReserveCol11"
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.txtReserveCol8.Name = "txtReserveCol8"
        Me.txtReserveCol7.Name = "txtReserveCol7"
        Me.txtReserveCol6.Name = "txtReserveCol6"
        Me.txtReserveCol5.Name = "txtReserveCol5"
        Me.cmdEditColName.Name = "cmdEditColName"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.txtReserveCol4.Name = "txtReserveCol4"
        Me.txtReserveCol3.Name = "txtReserveCol3"
        Me.txtReserveCol2.Name = "txtReserveCol2"
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Text = "Void"
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Text = "Save"
        Me.cmdCustomerFilter.Name = "cmdCustomerFilter"
        Me.cmdCustomerFilter.Text = "Customer Filter"
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Show Cust Form"
        Me.cboAttentionTo.Name = "cboAttentionTo"
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Print"
        Me.glkCustomer.Name = "glkCustomer"
        Me.glkCustomer.Properties.View = Me.GridLookUpEdit1View
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.sccQuotation.Name = "sccQuotation"
        Me.txtSearchSoNo.Name = "txtSearchSoNo"
        Me.cmdASearch.Name = "cmdASearch"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Search"
        Me.cboStatus.Name = "cboStatus"
        Me.glkSearchCustomer.Name = "glkSearchCustomer"
        Me.glkSearchCustomer.Properties.View = Me.GridView4
        Me.glkSoReturnNo.Name = "glkSoReturnNo"
        Me.glkSoReturnNo.Properties.View = Me.GridView2
        Me.cmdMultipleServices.Name = "cmdMultipleServices"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.txtrevision.Name = "txtrevision"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.MemoReserveCol15.Name = "MemoReserveCol15"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView3
        Me.RepReason.View = Me.GridView6
        Me.XtraTabInventory.Name = "XtraTabInventory"
        Me.cmdAutoIN.Name = "cmdAutoIN"
        Me.cmdAutoIN.Text = "Auto IN"
        Me.glkOperationTask.Name = "glkOperationTask"
        Me.glkOperationTask.Properties.View = Me.GridView8
        Me.txtReturnAmount.Name = "txtReturnAmount"
        Me.cmdEditDoc.Name = "cmdEditDoc"
        Me.cmdEditDoc.Text = "Edit Doc"
        Me.cmdChooseInvoice.Name = "cmdChooseInvoice"
        Me.cmdChooseInvoice.Text = "Choose Invoice"
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Sales Return No", "Sales Order No", "Picking List No", "Delivery Order No", "Cash Sales No"})
        '
        'gc
        '
        Me.gc.Name = "gc"
        Me.gc.MainView = Me.gv
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepcmdDelete, Me.RepUOM, Me.RepDate})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn18, Me.gcSTxnNo, Me.gcDeliveryDate, Me.gcItemCode, Me.gcItemDesc, Me.gcUOM, Me.gcDeliveryQty, Me.gcReturnQty, Me.gcreason, Me.gcAction, Me.gcSerialNo, Me.gcDel, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcIDX, Me.gcStockLocation, Me.gcSearchLoc, Me.gcProduceDate, Me.gcExpiryDate, Me.gcBatchNo, Me.gcLotNo, Me.gcWoNo, Me.gcPacking, Me.gcProdStage, Me.gcReserveCol6, Me.gcReserveCol7, Me.gcReserveCol8, Me.gcReserveCol9, Me.gcReserveCol10, Me.gcGenSerialNo, Me.gcMoredesc})
        Me.gv.Name = "gv"
        Me.GridColumn18.Caption = "18"
        Me.GridColumn18.FieldName = "18"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 0
        Me.gcSTxnNo.Caption = "S Txn No"
        Me.gcSTxnNo.FieldName = "STxnNo"
        Me.gcSTxnNo.Name = "gcSTxnNo"
        Me.gcSTxnNo.Visible = True
        Me.gcSTxnNo.VisibleIndex = 1
        Me.gcDeliveryDate.Caption = "Delivery Date"
        Me.gcDeliveryDate.FieldName = "DeliveryDate"
        Me.gcDeliveryDate.Name = "gcDeliveryDate"
        Me.gcDeliveryDate.Visible = True
        Me.gcDeliveryDate.VisibleIndex = 2
        Me.gcItemCode.Caption = "Item Code"
        Me.gcItemCode.FieldName = "ItemCode"
        Me.gcItemCode.Name = "gcItemCode"
        Me.gcItemCode.Visible = True
        Me.gcItemCode.VisibleIndex = 3
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.FieldName = "ItemDesc"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 4
        Me.gcUOM.Caption = "UOM"
        Me.gcUOM.FieldName = "UOM"
        Me.gcUOM.Name = "gcUOM"
        Me.gcUOM.Visible = True
        Me.gcUOM.VisibleIndex = 5
        Me.gcDeliveryQty.Caption = "Delivery Qty"
        Me.gcDeliveryQty.FieldName = "DeliveryQty"
        Me.gcDeliveryQty.Name = "gcDeliveryQty"
        Me.gcDeliveryQty.Visible = True
        Me.gcDeliveryQty.VisibleIndex = 6
        Me.gcReturnQty.Caption = "Return Qty"
        Me.gcReturnQty.FieldName = "ReturnQty"
        Me.gcReturnQty.Name = "gcReturnQty"
        Me.gcReturnQty.Visible = True
        Me.gcReturnQty.VisibleIndex = 7
        Me.gcreason.Caption = "Reason"
        Me.gcreason.FieldName = "reason"
        Me.gcreason.Name = "gcreason"
        Me.gcreason.Visible = True
        Me.gcreason.VisibleIndex = 8
        Me.gcAction.Caption = "Action"
        Me.gcAction.FieldName = "Action"
        Me.gcAction.Name = "gcAction"
        Me.gcAction.Visible = True
        Me.gcAction.VisibleIndex = 9
        Me.gcSerialNo.Caption = "Serial No"
        Me.gcSerialNo.FieldName = "SerialNo"
        Me.gcSerialNo.Name = "gcSerialNo"
        Me.gcSerialNo.Visible = True
        Me.gcSerialNo.VisibleIndex = 10
        Me.gcDel.Caption = "Del"
        Me.gcDel.FieldName = "Del"
        Me.gcDel.Name = "gcDel"
        Me.gcDel.Visible = True
        Me.gcDel.VisibleIndex = 11
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 12
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 13
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 14
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 15
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 16
        Me.gcIDX.Caption = "IDX"
        Me.gcIDX.FieldName = "IDX"
        Me.gcIDX.Name = "gcIDX"
        Me.gcIDX.Visible = True
        Me.gcIDX.VisibleIndex = 17
        Me.gcStockLocation.Caption = "Stock Location"
        Me.gcStockLocation.FieldName = "StockLocation"
        Me.gcStockLocation.Name = "gcStockLocation"
        Me.gcStockLocation.Visible = True
        Me.gcStockLocation.VisibleIndex = 18
        Me.gcSearchLoc.Caption = "Search Loc"
        Me.gcSearchLoc.FieldName = "SearchLoc"
        Me.gcSearchLoc.Name = "gcSearchLoc"
        Me.gcSearchLoc.Visible = True
        Me.gcSearchLoc.VisibleIndex = 19
        Me.gcProduceDate.Caption = "Produce Date"
        Me.gcProduceDate.FieldName = "ProduceDate"
        Me.gcProduceDate.Name = "gcProduceDate"
        Me.gcProduceDate.Visible = True
        Me.gcProduceDate.VisibleIndex = 20
        Me.gcExpiryDate.Caption = "Expiry Date"
        Me.gcExpiryDate.FieldName = "ExpiryDate"
        Me.gcExpiryDate.Name = "gcExpiryDate"
        Me.gcExpiryDate.Visible = True
        Me.gcExpiryDate.VisibleIndex = 21
        Me.gcBatchNo.Caption = "Batch No"
        Me.gcBatchNo.FieldName = "BatchNo"
        Me.gcBatchNo.Name = "gcBatchNo"
        Me.gcBatchNo.Visible = True
        Me.gcBatchNo.VisibleIndex = 22
        Me.gcLotNo.Caption = "Lot No"
        Me.gcLotNo.FieldName = "LotNo"
        Me.gcLotNo.Name = "gcLotNo"
        Me.gcLotNo.Visible = True
        Me.gcLotNo.VisibleIndex = 23
        Me.gcWoNo.Caption = "Wo No"
        Me.gcWoNo.FieldName = "WoNo"
        Me.gcWoNo.Name = "gcWoNo"
        Me.gcWoNo.Visible = True
        Me.gcWoNo.VisibleIndex = 24
        Me.gcPacking.Caption = "Packing"
        Me.gcPacking.FieldName = "Packing"
        Me.gcPacking.Name = "gcPacking"
        Me.gcPacking.Visible = True
        Me.gcPacking.VisibleIndex = 25
        Me.gcProdStage.Caption = "Prod Stage"
        Me.gcProdStage.FieldName = "ProdStage"
        Me.gcProdStage.Name = "gcProdStage"
        Me.gcProdStage.Visible = True
        Me.gcProdStage.VisibleIndex = 26
        Me.gcReserveCol6.Caption = "Reserve Col6"
        Me.gcReserveCol6.FieldName = "ReserveCol6"
        Me.gcReserveCol6.Name = "gcReserveCol6"
        Me.gcReserveCol6.Visible = True
        Me.gcReserveCol6.VisibleIndex = 27
        Me.gcReserveCol7.Caption = "Reserve Col7"
        Me.gcReserveCol7.FieldName = "ReserveCol7"
        Me.gcReserveCol7.Name = "gcReserveCol7"
        Me.gcReserveCol7.Visible = True
        Me.gcReserveCol7.VisibleIndex = 28
        Me.gcReserveCol8.Caption = "Reserve Col8"
        Me.gcReserveCol8.FieldName = "ReserveCol8"
        Me.gcReserveCol8.Name = "gcReserveCol8"
        Me.gcReserveCol8.Visible = True
        Me.gcReserveCol8.VisibleIndex = 29
        Me.gcReserveCol9.Caption = "Reserve Col9"
        Me.gcReserveCol9.FieldName = "ReserveCol9"
        Me.gcReserveCol9.Name = "gcReserveCol9"
        Me.gcReserveCol9.Visible = True
        Me.gcReserveCol9.VisibleIndex = 30
        Me.gcReserveCol10.Caption = "Reserve Col10"
        Me.gcReserveCol10.FieldName = "ReserveCol10"
        Me.gcReserveCol10.Name = "gcReserveCol10"
        Me.gcReserveCol10.Visible = True
        Me.gcReserveCol10.VisibleIndex = 31
        Me.gcGenSerialNo.Caption = "Gen Serial No"
        Me.gcGenSerialNo.FieldName = "GenSerialNo"
        Me.gcGenSerialNo.Name = "gcGenSerialNo"
        Me.gcGenSerialNo.Visible = True
        Me.gcGenSerialNo.VisibleIndex = 32
        Me.gcMoredesc.Caption = "Moredesc"
        Me.gcMoredesc.FieldName = "Moredesc"
        Me.gcMoredesc.Name = "gcMoredesc"
        Me.gcMoredesc.Visible = True
        Me.gcMoredesc.VisibleIndex = 33
        '
        'gcTxnList
        '
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2, Me.RepReason, Me.RepTextEdit})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.FieldName = "SRTxnNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.FieldName = "CNRefNo"
        Me.gcTSONO.Name = "gcTSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "CustomerCode"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.FieldName = "TxnDate"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.FieldName = "CustomerName"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        '
        'gcNonInventory
        '
        Me.gcNonInventory.Name = "gcNonInventory"
        Me.gcNonInventory.MainView = Me.gvNonInventory
        Me.gcNonInventory.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepDeleteNonInventory, Me.RepSelectLoc, Me.RepEmptyText, Me.RepMoreDesc, Me.RepNonMoreDesc})
        Me.gcNonInventory.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvNonInventory})
        Me.gvNonInventory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn7, Me.GridColumn8, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.gcNonInventoryReturnQty, Me.gcNonMoreDesc})
        Me.gvNonInventory.Name = "gvNonInventory"
        Me.GridColumn1.Caption = "1"
        Me.GridColumn1.FieldName = "1"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn2.Caption = "2"
        Me.GridColumn2.FieldName = "2"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn3.Caption = "3"
        Me.GridColumn3.FieldName = "3"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn4.Caption = "4"
        Me.GridColumn4.FieldName = "4"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn7.Caption = "7"
        Me.GridColumn7.FieldName = "7"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 4
        Me.GridColumn8.Caption = "8"
        Me.GridColumn8.FieldName = "8"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 5
        Me.GridColumn19.Caption = "19"
        Me.GridColumn19.FieldName = "19"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 6
        Me.GridColumn20.Caption = "20"
        Me.GridColumn20.FieldName = "20"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 7
        Me.GridColumn21.Caption = "21"
        Me.GridColumn21.FieldName = "21"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 8
        Me.GridColumn22.Caption = "22"
        Me.GridColumn22.FieldName = "22"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 9
        Me.GridColumn23.Caption = "23"
        Me.GridColumn23.FieldName = "23"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 10
        Me.gcNonInventoryReturnQty.Caption = "Non Inventory Return Qty"
        Me.gcNonInventoryReturnQty.FieldName = "NonInventoryReturnQty"
        Me.gcNonInventoryReturnQty.Name = "gcNonInventoryReturnQty"
        Me.gcNonInventoryReturnQty.Visible = True
        Me.gcNonInventoryReturnQty.VisibleIndex = 11
        Me.gcNonMoreDesc.Caption = "Non More Desc"
        Me.gcNonMoreDesc.FieldName = "NonMoreDesc"
        Me.gcNonMoreDesc.Name = "gcNonMoreDesc"
        Me.gcNonMoreDesc.Visible = True
        Me.gcNonMoreDesc.VisibleIndex = 12
        '
        'XtraFrmSalesReturn
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmSalesReturn_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmSalesReturn_FormClosing
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmSalesReturn"
        Me.Text = "Sales Return"
    End Sub
End Class

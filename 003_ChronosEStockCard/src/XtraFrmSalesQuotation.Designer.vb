Partial Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcItem As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcItemDesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcItemUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcItemPrice As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcDiscount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcLineTotal As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GlkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtNetAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcDelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepcmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycR1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycR2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycR4 As DevExpress.XtraLayout.LayoutControlItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.lycR12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit
        Me.lycR14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdEditColName = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.DockPanelLeft = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkQuoteNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemSearhQuote = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycitemSearchCust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItembtnSearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemBtnASearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemTxnList = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoBilLTo = New DevExpress.XtraEditors.MemoEdit
        Me.txtCustTelNo = New DevExpress.XtraEditors.TextEdit
        Me.gcSoNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txtSoNo = New DevExpress.XtraEditors.TextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.txtSearchSoNo = New DevExpress.XtraEditors.TextEdit
        Me.lycItemSearchSO = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton
        Me.cmdDup = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.dtpReqDelivery = New DevExpress.XtraEditors.DateEdit
        Me.txtDeliveryCharges = New DevExpress.XtraEditors.TextEdit
        Me.txtLessDeposit = New DevExpress.XtraEditors.TextEdit
        Me.lycCustName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LycPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemPrice = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDiscount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GlkCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtNetAmount = New DevExpress.XtraEditors.TextEdit
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.cmdCustomerFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcDelete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.lycR1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lycSearchBy = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lycAttachment = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.lycR11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.memoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.glkTaxScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.glkPriceScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LycItemPriceScheme = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpExpiryDate = New DevExpress.XtraEditors.DateEdit
        Me.lycItemExpiryDate = New DevExpress.XtraLayout.LayoutControlItem
        Me.gclocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cmbValidFor = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lycItemValidFor = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemLabelValidForDays = New DevExpress.XtraLayout.SimpleLabelItem
        Me.gctaxScheme = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTaxAmount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcfromCurr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcToCurr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txtTxnTaxAmount = New DevExpress.XtraEditors.TextEdit
        Me.lycItemTxnTaxAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepTaxScheme = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcIDX = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        '
        'BarAndDockingController1
        '
        Me.BarAndDockingController1.PaintStyleName = "Skin"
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
        Me.DockPanelLeft.Text = "Quotation List"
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
        'lycSearch
        '
        Me.lycSearch.Controls.Add(Me.cmbSearchBy)
        Me.lycSearch.Controls.Add(Me.glkQuoteNo)
        Me.lycSearch.Controls.Add(Me.txtSearchSoNo)
        Me.lycSearch.Controls.Add(Me.glkSearchCustomer)
        Me.lycSearch.Controls.Add(Me.cboStatus)
        Me.lycSearch.Controls.Add(Me.cmdSearch)
        Me.lycSearch.Controls.Add(Me.cmdASearch)
        Me.lycSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycSearch.Name = "lycSearch"
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Me.lycSearchBy.Control = Me.cmbSearchBy
        Me.lycSearchBy.Location = New System.Drawing.Point(0, 0)
        Me.lycSearchBy.Name = "lycSearchBy"
        Me.lycSearchBy.Size = New System.Drawing.Size(380, 24)
        Me.lycSearchBy.Text = "Search By"
        Me.lycItemSearhQuote.Control = Me.glkQuoteNo
        Me.lycItemSearhQuote.Location = New System.Drawing.Point(380, 0)
        Me.lycItemSearhQuote.Name = "lycItemSearhQuote"
        Me.lycItemSearhQuote.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearhQuote.Text = "Quotation No"
        Me.lycItemSearchSO.Control = Me.txtSearchSoNo
        Me.lycItemSearchSO.Location = New System.Drawing.Point(0, 24)
        Me.lycItemSearchSO.Name = "lycItemSearchSO"
        Me.lycItemSearchSO.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchSO.Text = "SO No"
        Me.lycitemSearchCust.Control = Me.glkSearchCustomer
        Me.lycitemSearchCust.Location = New System.Drawing.Point(380, 24)
        Me.lycitemSearchCust.Name = "lycitemSearchCust"
        Me.lycitemSearchCust.Size = New System.Drawing.Size(380, 24)
        Me.lycitemSearchCust.Text = "Customer"
        Me.lycItemSearchStatus.Control = Me.cboStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(0, 48)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.lycItembtnSearch.Control = Me.cmdSearch
        Me.lycItembtnSearch.Location = New System.Drawing.Point(0, 72)
        Me.lycItembtnSearch.Name = "lycItembtnSearch"
        Me.lycItembtnSearch.Size = New System.Drawing.Size(120, 26)
        Me.lycItembtnSearch.TextVisible = False
        Me.lycItemBtnASearch.Control = Me.cmdASearch
        Me.lycItemBtnASearch.Location = New System.Drawing.Point(120, 72)
        Me.lycItemBtnASearch.Name = "lycItemBtnASearch"
        Me.lycItemBtnASearch.Size = New System.Drawing.Size(120, 26)
        Me.lycItemBtnASearch.TextVisible = False
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycSearchBy, Me.lycItemSearhQuote, Me.lycItemSearchSO, Me.lycitemSearchCust, Me.lycItemSearchStatus, Me.lycItembtnSearch, Me.lycItemBtnASearch})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lycListing
        '
        Me.lycListing.Controls.Add(Me.gcTxnList)
        Me.lycListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycListing.Name = "lycListing"
        Me.lycListing.Root = Me.LayoutControlGroup7
        Me.lycItemTxnList.Control = Me.gcTxnList
        Me.lycItemTxnList.Location = New System.Drawing.Point(0, 0)
        Me.lycItemTxnList.Name = "lycItemTxnList"
        Me.lycItemTxnList.Size = New System.Drawing.Size(760, 300)
        Me.lycItemTxnList.TextVisible = False
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemTxnList})
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.txtReserveCol8)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.spnReserveCol11)
        Me.lycMain.Controls.Add(Me.spnReserveCol12)
        Me.lycMain.Controls.Add(Me.cmdEditColName)
        Me.lycMain.Controls.Add(Me.glkPaymentTerm)
        Me.lycMain.Controls.Add(Me.MemoBilLTo)
        Me.lycMain.Controls.Add(Me.txtCustTelNo)
        Me.lycMain.Controls.Add(Me.txtSoNo)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.cmdMultipleItem)
        Me.lycMain.Controls.Add(Me.glkItem)
        Me.lycMain.Controls.Add(Me.cmdConvertTo)
        Me.lycMain.Controls.Add(Me.cmdDup)
        Me.lycMain.Controls.Add(Me.glkServices)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.dtpReqDelivery)
        Me.lycMain.Controls.Add(Me.txtDeliveryCharges)
        Me.lycMain.Controls.Add(Me.txtLessDeposit)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.LabelControl4)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.cmdMultipleServices)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.GlkCustomer)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.txtNetAmount)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdCustomerFilter)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdConfirm)
        Me.lycMain.Controls.Add(Me.cmdVoid)
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.txtReserveCol7)
        Me.lycMain.Controls.Add(Me.txtReserveCol6)
        Me.lycMain.Controls.Add(Me.txtReserveCol5)
        Me.lycMain.Controls.Add(Me.txtReserveCol4)
        Me.lycMain.Controls.Add(Me.txtReserveCol3)
        Me.lycMain.Controls.Add(Me.txtReserveCol2)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.memoReserveCol15)
        Me.lycMain.Controls.Add(Me.glkTaxScheme)
        Me.lycMain.Controls.Add(Me.glkPriceScheme)
        Me.lycMain.Controls.Add(Me.dtpExpiryDate)
        Me.lycMain.Controls.Add(Me.cmbValidFor)
        Me.lycMain.Controls.Add(Me.txtTxnTaxAmount)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(0, 0)
        Me.lycR8.Name = "lycR8"
        Me.lycR8.Size = New System.Drawing.Size(380, 24)
        Me.lycR8.Text = "Reserve Col 8"
        Me.lycR12.Control = Me.dtpReserveCol10
        Me.lycR12.Location = New System.Drawing.Point(380, 0)
        Me.lycR12.Name = "lycR12"
        Me.lycR12.Size = New System.Drawing.Size(380, 24)
        Me.lycR12.Text = "Reserve Col 10"
        Me.lycR13.Control = Me.spnReserveCol11
        Me.lycR13.Location = New System.Drawing.Point(0, 24)
        Me.lycR13.Name = "lycR13"
        Me.lycR13.Size = New System.Drawing.Size(380, 24)
        Me.lycR13.Text = "Reserve Col 11"
        Me.lycR14.Control = Me.spnReserveCol12
        Me.lycR14.Location = New System.Drawing.Point(380, 24)
        Me.lycR14.Name = "lycR14"
        Me.lycR14.Size = New System.Drawing.Size(380, 24)
        Me.lycR14.Text = "Reserve Col 12"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(0, 48)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlItem3.Control = Me.MemoBilLTo
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem3.Text = "Bill To"
        Me.LayoutControlItem16.Control = Me.txtCustTelNo
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem16.Text = "Tel No"
        Me.LayoutControlItem39.Control = Me.txtSoNo
        Me.LayoutControlItem39.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem39.Text = "SO No"
        Me.LayoutControlItem40.Control = Me.glkCurrency
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem40.Text = "Selling Currency"
        Me.LayoutControlItem17.Control = Me.txtTxnNo
        Me.LayoutControlItem17.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem17.Text = "Quotation No"
        Me.LayoutControlItem7.Control = Me.txtStatus
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "Status"
        Me.LayoutControlItem14.Control = Me.dtTxnDate
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 180)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Date"
        Me.LayoutControlItem32.Control = Me.glkItem
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Item"
        Me.LayoutControlItem26.Control = Me.glkServices
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 204)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Services"
        Me.LayoutControlItem36.Control = Me.MemoRemark
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 228)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem36.Text = "Remarks"
        Me.LayoutControlItem29.Control = Me.dtpReqDelivery
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Request Delivery"
        Me.LayoutControlItem38.Control = Me.txtDeliveryCharges
        Me.LayoutControlItem38.Location = New System.Drawing.Point(380, 288)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem38.Text = "Delivery Charges"
        Me.LayoutControlItem18.Control = Me.txtLessDeposit
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem18.Text = "Less Deposit"
        Me.LayoutControlItem6.Control = Me.lblLine
        Me.LayoutControlItem6.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlItem19.Control = Me.LabelControl4
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlItem23.Control = Me.ChkShipSameBill
        Me.LayoutControlItem23.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.TextVisible = False
        Me.LayoutControlItem25.Control = Me.txtFaxNo
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem25.Text = "Fax No"
        Me.LayoutControlItem37.Control = Me.txtRevision
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 360)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem37.Text = "Revision"
        Me.LayoutControlItem45.Control = Me.gc
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem45.TextVisible = False
        Me.lycCustName.Control = Me.GlkCustomer
        Me.lycCustName.Location = New System.Drawing.Point(0, 684)
        Me.lycCustName.Name = "lycCustName"
        Me.lycCustName.Size = New System.Drawing.Size(380, 24)
        Me.lycCustName.Text = "Customer"
        Me.LayoutControlItem46.Control = Me.cboAttentionTo
        Me.LayoutControlItem46.Location = New System.Drawing.Point(380, 684)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem46.Text = "Attention To"
        Me.lycNetAmount.Control = Me.txtNetAmount
        Me.lycNetAmount.Location = New System.Drawing.Point(0, 708)
        Me.lycNetAmount.Name = "lycNetAmount"
        Me.lycNetAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycNetAmount.Text = "Net Amount"
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(380, 708)
        Me.lycR1.Name = "lycR1"
        Me.lycR1.Size = New System.Drawing.Size(380, 24)
        Me.lycR1.Text = "Reserve Col 1"
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(0, 732)
        Me.lycR7.Name = "lycR7"
        Me.lycR7.Size = New System.Drawing.Size(380, 24)
        Me.lycR7.Text = "Reserve Col 7"
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(380, 732)
        Me.lycR6.Name = "lycR6"
        Me.lycR6.Size = New System.Drawing.Size(380, 24)
        Me.lycR6.Text = "Reserve Col 6"
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(0, 756)
        Me.lycR5.Name = "lycR5"
        Me.lycR5.Size = New System.Drawing.Size(380, 24)
        Me.lycR5.Text = "Reserve Col 5"
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(380, 756)
        Me.lycR4.Name = "lycR4"
        Me.lycR4.Size = New System.Drawing.Size(380, 24)
        Me.lycR4.Text = "Reserve Col 4"
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(0, 780)
        Me.lycR3.Name = "lycR3"
        Me.lycR3.Size = New System.Drawing.Size(380, 24)
        Me.lycR3.Text = "Reserve Col 3"
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(380, 780)
        Me.lycR2.Name = "lycR2"
        Me.lycR2.Size = New System.Drawing.Size(380, 24)
        Me.lycR2.Text = "Reserve Col 2"
        Me.lycAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycAttachment.Location = New System.Drawing.Point(0, 804)
        Me.lycAttachment.Name = "lycAttachment"
        Me.lycAttachment.Size = New System.Drawing.Size(380, 24)
        Me.lycAttachment.Text = "Attachment"
        Me.LayoutControlItem28.Control = Me.glkSalesInCharge
        Me.LayoutControlItem28.Location = New System.Drawing.Point(380, 804)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem28.Text = "Sales In Charge"
        Me.LayoutControlItem12.Control = Me.HyperLinkAddMoreInfo
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 828)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem12.Text = "More Info"
        Me.lycR11.Control = Me.dtpReserveCol9
        Me.lycR11.Location = New System.Drawing.Point(380, 828)
        Me.lycR11.Name = "lycR11"
        Me.lycR11.Size = New System.Drawing.Size(380, 24)
        Me.lycR11.Text = "Reserve Col 9"
        Me.LayoutControlItem9.Control = Me.spnReserveCol14
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 852)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem9.Text = "Reserve Col 14"
        Me.LayoutControlItem42.Control = Me.spnReserveCol13
        Me.LayoutControlItem42.Location = New System.Drawing.Point(380, 852)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem42.Text = "Reserve Col 13"
        Me.LayoutControlItem10.Control = Me.memoReserveCol15
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 876)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem10.Text = "Reserve Col 15"
        Me.LayoutControlItem15.Control = Me.glkTaxScheme
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 936)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem15.Text = "Tax Scheme"
        Me.LycItemPriceScheme.Control = Me.glkPriceScheme
        Me.LycItemPriceScheme.Location = New System.Drawing.Point(380, 936)
        Me.LycItemPriceScheme.Name = "LycItemPriceScheme"
        Me.LycItemPriceScheme.Size = New System.Drawing.Size(380, 24)
        Me.LycItemPriceScheme.Text = "Price Scheme"
        Me.lycItemExpiryDate.Control = Me.dtpExpiryDate
        Me.lycItemExpiryDate.Location = New System.Drawing.Point(0, 960)
        Me.lycItemExpiryDate.Name = "lycItemExpiryDate"
        Me.lycItemExpiryDate.Size = New System.Drawing.Size(380, 24)
        Me.lycItemExpiryDate.Text = "Expiry Date"
        Me.lycItemValidFor.Control = Me.cmbValidFor
        Me.lycItemValidFor.Location = New System.Drawing.Point(380, 960)
        Me.lycItemValidFor.Name = "lycItemValidFor"
        Me.lycItemValidFor.Size = New System.Drawing.Size(380, 24)
        Me.lycItemValidFor.Text = "Valid For (days)"
        Me.lycItemTxnTaxAmount.Control = Me.txtTxnTaxAmount
        Me.lycItemTxnTaxAmount.Location = New System.Drawing.Point(0, 984)
        Me.lycItemTxnTaxAmount.Name = "lycItemTxnTaxAmount"
        Me.lycItemTxnTaxAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycItemTxnTaxAmount.Text = "Tax Amount"
        Me.LayoutControlItem1.Control = Me.cmdEditColName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 1008)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem1.TextVisible = False
        Me.LayoutControlItem27.Control = Me.cmdMultipleItem
        Me.LayoutControlItem27.Location = New System.Drawing.Point(120, 1008)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem27.TextVisible = False
        Me.LayoutControlItem34.Control = Me.cmdConvertTo
        Me.LayoutControlItem34.Location = New System.Drawing.Point(240, 1008)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem34.TextVisible = False
        Me.LayoutControlItem8.Control = Me.cmdDup
        Me.LayoutControlItem8.Location = New System.Drawing.Point(360, 1008)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlItem41.Control = Me.cmdMultipleServices
        Me.LayoutControlItem41.Location = New System.Drawing.Point(480, 1008)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem41.TextVisible = False
        Me.LayoutControlItem43.Control = Me.cmdShowCustForm
        Me.LayoutControlItem43.Location = New System.Drawing.Point(600, 1008)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem43.TextVisible = False
        Me.LayoutControlItem44.Control = Me.cmdClose
        Me.LayoutControlItem44.Location = New System.Drawing.Point(720, 1008)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem44.TextVisible = False
        Me.LayoutControlItem2.Control = Me.cmdPrint
        Me.LayoutControlItem2.Location = New System.Drawing.Point(840, 1008)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem11.Control = Me.cmdClear
        Me.LayoutControlItem11.Location = New System.Drawing.Point(960, 1008)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem11.TextVisible = False
        Me.LayoutControlItem4.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem4.Location = New System.Drawing.Point(1080, 1008)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem24.Control = Me.cmdSave
        Me.LayoutControlItem24.Location = New System.Drawing.Point(1200, 1008)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem24.TextVisible = False
        Me.LayoutControlItem13.Control = Me.cmdConfirm
        Me.LayoutControlItem13.Location = New System.Drawing.Point(1320, 1008)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem13.TextVisible = False
        Me.LayoutControlItem5.Control = Me.cmdVoid
        Me.LayoutControlItem5.Location = New System.Drawing.Point(1440, 1008)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycR8, Me.lycR12, Me.lycR13, Me.lycR14, Me.LycPaymentTerm, Me.LayoutControlItem3, Me.LayoutControlItem16, Me.LayoutControlItem39, Me.LayoutControlItem40, Me.LayoutControlItem17, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem32, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.LayoutControlItem38, Me.LayoutControlItem18, Me.LayoutControlItem6, Me.LayoutControlItem19, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem37, Me.LayoutControlItem45, Me.lycCustName, Me.LayoutControlItem46, Me.lycNetAmount, Me.lycR1, Me.lycR7, Me.lycR6, Me.lycR5, Me.lycR4, Me.lycR3, Me.lycR2, Me.lycAttachment, Me.LayoutControlItem28, Me.LayoutControlItem12, Me.lycR11, Me.LayoutControlItem9, Me.LayoutControlItem42, Me.LayoutControlItem10, Me.LayoutControlItem15, Me.LycItemPriceScheme, Me.lycItemExpiryDate, Me.lycItemValidFor, Me.lycItemTxnTaxAmount, Me.LayoutControlItem1, Me.LayoutControlItem27, Me.LayoutControlItem34, Me.LayoutControlItem8, Me.LayoutControlItem41, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem2, Me.LayoutControlItem11, Me.LayoutControlItem4, Me.LayoutControlItem24, Me.LayoutControlItem13, Me.LayoutControlItem5, Me.EmptySpaceItem3, Me.EmptySpaceItem8, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.EmptySpaceItem11, Me.EmptySpaceItem7, Me.lycItemLabelValidForDays})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Editors and buttons
        '
        Me.txtReserveCol8.Name = "txtReserveCol8"
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.spnReserveCol11.Name = "spnReserveCol11"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.cmdEditColName.Name = "cmdEditColName"
        Me.cmdEditColName.Text = "Edit Column Name"
        Me.glkPaymentTerm.Name = "glkPaymentTerm"
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.cmdASearch.Name = "cmdASearch"
        Me.cmdASearch.Text = "Advanced Search"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Search"
        Me.cboStatus.Name = "cboStatus"
        Me.glkSearchCustomer.Name = "glkSearchCustomer"
        Me.glkSearchCustomer.Properties.View = Me.GridView4
        Me.glkQuoteNo.Name = "glkQuoteNo"
        Me.glkQuoteNo.Properties.View = Me.GridView2
        Me.RepositoryItemGridLookUpEdit1.View = Me.GridView7
        Me.MemoBilLTo.Name = "MemoBilLTo"
        Me.txtCustTelNo.Name = "txtCustTelNo"
        Me.txtSoNo.Name = "txtSoNo"
        Me.glkCurrency.Name = "glkCurrency"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.txtStatus.Name = "txtStatus"
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtSearchSoNo.Name = "txtSearchSoNo"
        Me.cmdMultipleItem.Name = "cmdMultipleItem"
        Me.cmdMultipleItem.Text = "Multiple Items"
        Me.glkItem.Name = "glkItem"
        Me.glkItem.Properties.View = Me.GridView1
        Me.cmdConvertTo.Name = "cmdConvertTo"
        Me.cmdConvertTo.Text = "Convert To"
        Me.cmdDup.Name = "cmdDup"
        Me.cmdDup.Text = "Duplicate"
        Me.glkServices.Name = "glkServices"
        Me.glkServices.Properties.View = Me.GridView5
        Me.MemoRemark.Name = "MemoRemark"
        Me.dtpReqDelivery.Name = "dtpReqDelivery"
        Me.txtDeliveryCharges.Name = "txtDeliveryCharges"
        Me.txtLessDeposit.Name = "txtLessDeposit"
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Text = ""
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Items"
        Me.ChkShipSameBill.Name = "ChkShipSameBill"
        Me.ChkShipSameBill.Text = "Ship to same as bill to"
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.cmdMultipleServices.Name = "cmdMultipleServices"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.txtRevision.Name = "txtRevision"
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Customize"
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        Me.GlkCustomer.Name = "GlkCustomer"
        Me.GlkCustomer.Properties.View = Me.GridLookUpEdit1View
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Print"
        Me.cboAttentionTo.Name = "cboAttentionTo"
        Me.txtNetAmount.Name = "txtNetAmount"
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.cmdCustomerFilter.Name = "cmdCustomerFilter"
        Me.cmdCustomerFilter.Text = "..."
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Text = "Save"
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Text = "Void"
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.txtReserveCol7.Name = "txtReserveCol7"
        Me.txtReserveCol6.Name = "txtReserveCol6"
        Me.txtReserveCol5.Name = "txtReserveCol5"
        Me.txtReserveCol4.Name = "txtReserveCol4"
        Me.txtReserveCol3.Name = "txtReserveCol3"
        Me.txtReserveCol2.Name = "txtReserveCol2"
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView3
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.memoReserveCol15.Name = "memoReserveCol15"
        Me.glkTaxScheme.Name = "glkTaxScheme"
        Me.glkTaxScheme.Properties.View = Me.GridView8
        Me.glkPriceScheme.Name = "glkPriceScheme"
        Me.glkPriceScheme.Properties.View = Me.GridView9
        Me.dtpExpiryDate.Name = "dtpExpiryDate"
        Me.cmbValidFor.Name = "cmbValidFor"
        Me.txtTxnTaxAmount.Name = "txtTxnTaxAmount"
        Me.RepTaxScheme.View = Me.RepositoryItemGridLookUpEdit2View
        Me.txtTxnNo.Properties.ReadOnly = True
        Me.txtStatus.Properties.ReadOnly = True
        Me.txtSoNo.Properties.ReadOnly = True
        Me.txtNetAmount.Properties.ReadOnly = True
        Me.txtTxnTaxAmount.Properties.ReadOnly = True
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"DefaultSearch"})
        Me.cmbValidFor.Properties.Items.AddRange(New Object() {"7", "14", "30", "60", "90"})
        '
        'gc
        '
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepUOM, Me.RepcmdDelete, Me.RepTaxScheme, Me.RepTextEdit, Me.RepMoreDesc})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        '
        'gv
        '
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcIDX, Me.gcItem, Me.gcItemDesc, Me.gcMoreDesc, Me.gcQty, Me.gcItemUOM, Me.gcItemPrice, Me.gcDiscount, Me.gctaxScheme, Me.gcTaxAmount, Me.gcLineTotal, Me.gclocalLineTotal, Me.gcfromCurr, Me.gcToCurr, Me.gcRatio, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcDelete})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        Me.gcIDX.Caption = "No"
        Me.gcIDX.FieldName = "IDX"
        Me.gcIDX.Name = "gcIDX"
        Me.gcIDX.Visible = True
        Me.gcIDX.VisibleIndex = 0
        Me.gcItem.Caption = "Item"
        Me.gcItem.FieldName = "strItemCode"
        Me.gcItem.Name = "gcItem"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 1
        Me.gcItemDesc.Caption = "Description"
        Me.gcItemDesc.FieldName = "strDesc"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 2
        Me.gcMoreDesc.Caption = "More Description"
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcMoreDesc.FieldName = "More Description"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 3
        Me.gcQty.Caption = "Qty"
        Me.gcQty.FieldName = "dblQty"
        Me.gcQty.Name = "gcQty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 4
        Me.gcItemUOM.Caption = "UOM"
        Me.gcItemUOM.ColumnEdit = Me.RepUOM
        Me.gcItemUOM.FieldName = "strUOM"
        Me.gcItemUOM.Name = "gcItemUOM"
        Me.gcItemUOM.Visible = True
        Me.gcItemUOM.VisibleIndex = 5
        Me.gcItemPrice.Caption = "Unit Price"
        Me.gcItemPrice.ColumnEdit = Me.RepTextEdit
        Me.gcItemPrice.FieldName = "dblItemPrice"
        Me.gcItemPrice.Name = "gcItemPrice"
        Me.gcItemPrice.Visible = True
        Me.gcItemPrice.VisibleIndex = 6
        Me.gcDiscount.Caption = "Discount"
        Me.gcDiscount.FieldName = "dblDiscount"
        Me.gcDiscount.Name = "gcDiscount"
        Me.gcDiscount.Visible = True
        Me.gcDiscount.VisibleIndex = 7
        Me.gctaxScheme.Caption = "Tax Scheme"
        Me.gctaxScheme.ColumnEdit = Me.RepTaxScheme
        Me.gctaxScheme.FieldName = "strTaxScheme"
        Me.gctaxScheme.Name = "gctaxScheme"
        Me.gctaxScheme.Visible = True
        Me.gctaxScheme.VisibleIndex = 8
        Me.gcTaxAmount.Caption = "Tax Amount"
        Me.gcTaxAmount.FieldName = "dblTaxAmount"
        Me.gcTaxAmount.Name = "gcTaxAmount"
        Me.gcTaxAmount.Visible = True
        Me.gcTaxAmount.VisibleIndex = 9
        Me.gcLineTotal.Caption = "Line Total"
        Me.gcLineTotal.FieldName = "dblLineTotal"
        Me.gcLineTotal.Name = "gcLineTotal"
        Me.gcLineTotal.Visible = True
        Me.gcLineTotal.VisibleIndex = 10
        Me.gclocalLineTotal.Caption = "Local Line Total"
        Me.gclocalLineTotal.FieldName = "dblLocalLineTotal"
        Me.gclocalLineTotal.Name = "gclocalLineTotal"
        Me.gclocalLineTotal.Visible = True
        Me.gclocalLineTotal.VisibleIndex = 11
        Me.gcfromCurr.Caption = "From Currency"
        Me.gcfromCurr.FieldName = "strFromCurr"
        Me.gcfromCurr.Name = "gcfromCurr"
        Me.gcfromCurr.Visible = True
        Me.gcfromCurr.VisibleIndex = 12
        Me.gcToCurr.Caption = "To Currency"
        Me.gcToCurr.FieldName = "strToCurr"
        Me.gcToCurr.Name = "gcToCurr"
        Me.gcToCurr.Visible = True
        Me.gcToCurr.VisibleIndex = 13
        Me.gcRatio.Caption = "Rate"
        Me.gcRatio.FieldName = "dblCurrRatio"
        Me.gcRatio.Name = "gcRatio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 14
        Me.gcReserveCol1.Caption = "Reserve Col 1"
        Me.gcReserveCol1.FieldName = "dblReserveCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 15
        Me.gcReserveCol2.Caption = "Reserve Col 2"
        Me.gcReserveCol2.FieldName = "dblReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 16
        Me.gcReserveCol3.Caption = "Reserve Col 3"
        Me.gcReserveCol3.FieldName = "strReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 17
        Me.gcReserveCol4.Caption = "Reserve Col 4"
        Me.gcReserveCol4.FieldName = "strReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 18
        Me.gcReserveCol5.Caption = "Reserve Col 5"
        Me.gcReserveCol5.FieldName = "strReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 19
        Me.gcDelete.Caption = ""
        Me.gcDelete.ColumnEdit = Me.RepcmdDelete
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Name = "gcDelete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 20
        '
        'gcTxnList
        '
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemButtonEdit1, Me.RepositoryItemDateEdit1, Me.RepositoryItemGridLookUpEdit1})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        '
        'GridViewTxnList
        '
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcSoNo, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.GridControl = Me.gcTxnList
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.GridViewTxnList.OptionsView.ShowGroupPanel = False
        Me.gcTxnNo.Caption = "Quotation No"
        Me.gcTxnNo.FieldName = "TXNNO"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcSoNo.Caption = "SO No"
        Me.gcSoNo.FieldName = "Rev"
        Me.gcSoNo.Name = "gcSoNo"
        Me.gcSoNo.Visible = True
        Me.gcSoNo.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "STATUS"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Date"
        Me.gcTxnDateTime.FieldName = "DATE"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev"
        Me.gcRevTxnNo.FieldName = "INTREVNO"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView7.Name = "GridView7"
        Me.GridView7.OptionsView.ShowGroupPanel = False
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView8.Name = "GridView8"
        Me.GridView8.OptionsView.ShowGroupPanel = False
        Me.GridView9.Name = "GridView9"
        Me.GridView9.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit2View.Name = "RepositoryItemGridLookUpEdit2View"
        Me.RepositoryItemGridLookUpEdit2View.OptionsView.ShowGroupPanel = False
        '
        'Handlers the pieces name for these events
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmSalesQuotation_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmSalesQuotation_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.XtraFrmSalesQuotation_FormClosed
        '
        'XtraFrmSalesQuotation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmSalesQuotation"
        Me.Text = "Sales Quotation"
    End Sub
End Class

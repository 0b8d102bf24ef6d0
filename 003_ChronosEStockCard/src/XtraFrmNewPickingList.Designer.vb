Partial Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelLeft As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtRevision As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cmdAutoPick As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdConvertTo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSaveLock As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdMultipleItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkItem As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustPo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoBillto As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCustTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents spnReserveCol12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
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
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycR14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LycSetGridColumnName = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrint = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPickConfirm = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSaveLock = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCustName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConvertTo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemMemoRemark = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycAutoPick = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtSearchSoNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkPickingList = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycItemSearhQuote = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycitemSearchCust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItembtnSearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemBtnASearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchSO = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSearchBy = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSoNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.lycItemDateTime2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.lycitemSpinEdit13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycitemSpinEdit14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkOperationTask = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcDel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSalesOrder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelLeft = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.cmdAutoPick = New DevExpress.XtraEditors.SimpleButton
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSaveLock = New DevExpress.XtraEditors.SimpleButton
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
        Me.txtSoNo = New DevExpress.XtraEditors.TextEdit
        Me.txtCustPo = New DevExpress.XtraEditors.TextEdit
        Me.MemoBillto = New DevExpress.XtraEditors.MemoEdit
        Me.txtCustTelNo = New DevExpress.XtraEditors.TextEdit
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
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
        Me.cmdCustomerFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.glkCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRequiredQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSerialNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSerialLoc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcPickQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLotNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcBatchNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcExpiryDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcProduceDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStockPack = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcCustName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRowStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStockUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStockItemCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSearchStock = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepSearchStock = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.glkPriority = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkPickBy = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemPickBy = New DevExpress.XtraLayout.LayoutControlItem
        Me.lcyItemPriority = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcItemRatio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcWoNO = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.gcLocColor = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepColor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.RepEmptyText = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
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
        Me.DockPanelLeft.Text = "Picking List"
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
        Me.lycSearch.Controls.Add(Me.glkPickingList)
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
        Me.lycItemSearhQuote.Control = Me.glkPickingList
        Me.lycItemSearhQuote.Location = New System.Drawing.Point(380, 0)
        Me.lycItemSearhQuote.Name = "lycItemSearhQuote"
        Me.lycItemSearhQuote.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearhQuote.Text = "Picking No"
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
        Dim lyItemgcTxnList As New DevExpress.XtraLayout.LayoutControlItem
        lyItemgcTxnList.Control = Me.gcTxnList
        lyItemgcTxnList.Location = New System.Drawing.Point(0, 0)
        lyItemgcTxnList.Name = "lyItemgcTxnList"
        lyItemgcTxnList.Size = New System.Drawing.Size(760, 300)
        lyItemgcTxnList.TextVisible = False
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemgcTxnList})
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.glkPaymentTerm)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.MemoReserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.glkOperationTask)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.cmdAutoPick)
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.LabelControl4)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.cmdConvertTo)
        Me.lycMain.Controls.Add(Me.cmdSaveLock)
        Me.lycMain.Controls.Add(Me.cmdMultipleItem)
        Me.lycMain.Controls.Add(Me.glkItem)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.txtSoNo)
        Me.lycMain.Controls.Add(Me.txtCustPo)
        Me.lycMain.Controls.Add(Me.MemoBillto)
        Me.lycMain.Controls.Add(Me.txtCustTelNo)
        Me.lycMain.Controls.Add(Me.spnReserveCol12)
        Me.lycMain.Controls.Add(Me.spnReserveCol11)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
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
        Me.lycMain.Controls.Add(Me.cmdCustomerFilter)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.glkCustomer)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.glkPriority)
        Me.lycMain.Controls.Add(Me.glkPickBy)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem4.Control = Me.HyperLinkEditAttachment
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem4.Text = "Attachment"
        Me.LayoutControlItem7.Control = Me.HyperLinkAddMoreInfo
        Me.LayoutControlItem7.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "More Info"
        Me.LayoutControlItem14.Control = Me.glkPaymentTerm
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Payment Term"
        Me.LayoutControlItem27.Control = Me.glkSalesInCharge
        Me.LayoutControlItem27.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem27.Text = "Sales In Charge"
        Me.lycItemDateTime2.Control = Me.dtpReserveCol10
        Me.lycItemDateTime2.Location = New System.Drawing.Point(0, 48)
        Me.lycItemDateTime2.Name = "lycItemDateTime2"
        Me.lycItemDateTime2.Size = New System.Drawing.Size(380, 24)
        Me.lycItemDateTime2.Text = "Reserve Col 10"
        Me.LayoutControlItem31.Control = Me.MemoReserveCol15
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem31.Text = "Reserve Col 15"
        Me.lycitemSpinEdit14.Control = Me.spnReserveCol14
        Me.lycitemSpinEdit14.Location = New System.Drawing.Point(0, 132)
        Me.lycitemSpinEdit14.Name = "lycitemSpinEdit14"
        Me.lycitemSpinEdit14.Size = New System.Drawing.Size(380, 24)
        Me.lycitemSpinEdit14.Text = "Reserve Col 14"
        Me.lycitemSpinEdit13.Control = Me.spnReserveCol13
        Me.lycitemSpinEdit13.Location = New System.Drawing.Point(380, 132)
        Me.lycitemSpinEdit13.Name = "lycitemSpinEdit13"
        Me.lycitemSpinEdit13.Size = New System.Drawing.Size(380, 24)
        Me.lycitemSpinEdit13.Text = "Reserve Col 13"
        Me.LayoutControlItem32.Control = Me.glkOperationTask
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Operation Task"
        Me.LayoutControlItem34.Control = Me.txtRevision
        Me.LayoutControlItem34.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem34.Text = "Revision"
        Me.lycItemMemoRemark.Control = Me.MemoRemark
        Me.lycItemMemoRemark.Location = New System.Drawing.Point(0, 180)
        Me.lycItemMemoRemark.Name = "lycItemMemoRemark"
        Me.lycItemMemoRemark.Size = New System.Drawing.Size(760, 60)
        Me.lycItemMemoRemark.Text = "Remarks"
        Me.LayoutControlItem8.Control = Me.txtFaxNo
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem8.Text = "Fax No"
        Me.LayoutControlItem26.Control = Me.ChkShipSameBill
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 240)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.TextVisible = False
        Me.LayoutControlItem36.Control = Me.LabelControl4
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.TextVisible = False
        Me.LayoutControlItem29.Control = Me.lblLine
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 264)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.TextVisible = False
        Me.LayoutControlItem6.Control = Me.glkItem
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem6.Text = "Item"
        Me.LayoutControlItem37.Control = Me.dtTxnDate
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 288)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem37.Text = "Date"
        Me.LayoutControlItem43.Control = Me.txtStatus
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Status"
        Me.LayoutControlItem44.Control = Me.txtTxnNo
        Me.LayoutControlItem44.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem44.Text = "Picking No"
        Me.LayoutControlItem45.Control = Me.glkCurrency
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem45.Text = "Selling Currency"
        Me.LayoutControlItem2.Control = Me.txtSoNo
        Me.LayoutControlItem2.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem2.Text = "SO No"
        Me.LayoutControlItem10.Control = Me.txtCustPo
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Customer PO"
        Me.LayoutControlItem1.Control = Me.MemoBillto
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem1.Text = "Bill To"
        Me.LayoutControlItem3.Control = Me.txtCustTelNo
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 444)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem3.Text = "Tel No"
        Me.lycR14.Control = Me.spnReserveCol12
        Me.lycR14.Location = New System.Drawing.Point(380, 444)
        Me.lycR14.Name = "lycR14"
        Me.lycR14.Size = New System.Drawing.Size(380, 24)
        Me.lycR14.Text = "Reserve Col 12"
        Me.lycR13.Control = Me.spnReserveCol11
        Me.lycR13.Location = New System.Drawing.Point(0, 468)
        Me.lycR13.Name = "lycR13"
        Me.lycR13.Size = New System.Drawing.Size(380, 24)
        Me.lycR13.Text = "Reserve Col 11"
        Me.LayoutControlItem11.Control = Me.dtpReserveCol9
        Me.LayoutControlItem11.Location = New System.Drawing.Point(380, 468)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem11.Text = "Reserve Col 9"
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(0, 492)
        Me.lycR8.Name = "lycR8"
        Me.lycR8.Size = New System.Drawing.Size(380, 24)
        Me.lycR8.Text = "Reserve Col 8"
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(380, 492)
        Me.lycR7.Name = "lycR7"
        Me.lycR7.Size = New System.Drawing.Size(380, 24)
        Me.lycR7.Text = "Reserve Col 7"
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(0, 516)
        Me.lycR6.Name = "lycR6"
        Me.lycR6.Size = New System.Drawing.Size(380, 24)
        Me.lycR6.Text = "Reserve Col 6"
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(380, 516)
        Me.lycR5.Name = "lycR5"
        Me.lycR5.Size = New System.Drawing.Size(380, 24)
        Me.lycR5.Text = "Reserve Col 5"
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(0, 540)
        Me.lycR4.Name = "lycR4"
        Me.lycR4.Size = New System.Drawing.Size(380, 24)
        Me.lycR4.Text = "Reserve Col 4"
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(380, 540)
        Me.lycR3.Name = "lycR3"
        Me.lycR3.Size = New System.Drawing.Size(380, 24)
        Me.lycR3.Text = "Reserve Col 3"
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(0, 564)
        Me.lycR2.Name = "lycR2"
        Me.lycR2.Size = New System.Drawing.Size(380, 24)
        Me.lycR2.Text = "Reserve Col 2"
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(380, 564)
        Me.lycR1.Name = "lycR1"
        Me.lycR1.Size = New System.Drawing.Size(380, 24)
        Me.lycR1.Text = "Reserve Col 1"
        Me.LayoutControlItem17.Control = Me.cboAttentionTo
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 588)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem17.Text = "Attention To"
        Me.lycCustName.Control = Me.glkCustomer
        Me.lycCustName.Location = New System.Drawing.Point(380, 588)
        Me.lycCustName.Name = "lycCustName"
        Me.lycCustName.Size = New System.Drawing.Size(380, 24)
        Me.lycCustName.Text = "Customer"
        Me.LayoutControlItem20.Control = Me.gc
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 612)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem20.TextVisible = False
        Me.lcyItemPriority.Control = Me.glkPriority
        Me.lcyItemPriority.Location = New System.Drawing.Point(0, 912)
        Me.lcyItemPriority.Name = "lcyItemPriority"
        Me.lcyItemPriority.Size = New System.Drawing.Size(380, 24)
        Me.lcyItemPriority.Text = "Priority"
        Me.lycItemPickBy.Control = Me.glkPickBy
        Me.lycItemPickBy.Location = New System.Drawing.Point(380, 912)
        Me.lycItemPickBy.Name = "lycItemPickBy"
        Me.lycItemPickBy.Size = New System.Drawing.Size(380, 24)
        Me.lycItemPickBy.Text = "Pick By"
        Me.lycAutoPick.Control = Me.cmdAutoPick
        Me.lycAutoPick.Location = New System.Drawing.Point(0, 936)
        Me.lycAutoPick.Name = "lycAutoPick"
        Me.lycAutoPick.Size = New System.Drawing.Size(120, 26)
        Me.lycAutoPick.TextVisible = False
        Me.lycConvertTo.Control = Me.cmdConvertTo
        Me.lycConvertTo.Location = New System.Drawing.Point(120, 936)
        Me.lycConvertTo.Name = "lycConvertTo"
        Me.lycConvertTo.Size = New System.Drawing.Size(120, 26)
        Me.lycConvertTo.TextVisible = False
        Me.lycSaveLock.Control = Me.cmdSaveLock
        Me.lycSaveLock.Location = New System.Drawing.Point(240, 936)
        Me.lycSaveLock.Name = "lycSaveLock"
        Me.lycSaveLock.Size = New System.Drawing.Size(120, 26)
        Me.lycSaveLock.TextVisible = False
        Me.LayoutControlItem38.Control = Me.cmdMultipleItem
        Me.LayoutControlItem38.Location = New System.Drawing.Point(360, 936)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem38.TextVisible = False
        Me.LycSetGridColumnName.Control = Me.cmdEditColName
        Me.LycSetGridColumnName.Location = New System.Drawing.Point(480, 936)
        Me.LycSetGridColumnName.Name = "LycSetGridColumnName"
        Me.LycSetGridColumnName.Size = New System.Drawing.Size(120, 26)
        Me.LycSetGridColumnName.TextVisible = False
        Me.lycPickConfirm.Control = Me.cmdConfirm
        Me.lycPickConfirm.Location = New System.Drawing.Point(600, 936)
        Me.lycPickConfirm.Name = "lycPickConfirm"
        Me.lycPickConfirm.Size = New System.Drawing.Size(120, 26)
        Me.lycPickConfirm.TextVisible = False
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.Location = New System.Drawing.Point(720, 936)
        Me.lycVoid.Name = "lycVoid"
        Me.lycVoid.Size = New System.Drawing.Size(120, 26)
        Me.lycVoid.TextVisible = False
        Me.LayoutControlItem15.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem15.Location = New System.Drawing.Point(840, 936)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem15.TextVisible = False
        Me.lycClose.Control = Me.cmdClose
        Me.lycClose.Location = New System.Drawing.Point(960, 936)
        Me.lycClose.Name = "lycClose"
        Me.lycClose.Size = New System.Drawing.Size(120, 26)
        Me.lycClose.TextVisible = False
        Me.LayoutControlItem16.Control = Me.cmdShowCustForm
        Me.LayoutControlItem16.Location = New System.Drawing.Point(1080, 936)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem16.TextVisible = False
        Me.lycPrint.Control = Me.cmdPrint
        Me.lycPrint.Location = New System.Drawing.Point(1200, 936)
        Me.lycPrint.Name = "lycPrint"
        Me.lycPrint.Size = New System.Drawing.Size(120, 26)
        Me.lycPrint.TextVisible = False
        Me.lycClear.Control = Me.cmdClear
        Me.lycClear.Location = New System.Drawing.Point(1320, 936)
        Me.lycClear.Name = "lycClear"
        Me.lycClear.Size = New System.Drawing.Size(120, 26)
        Me.lycClear.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.lycItemDateTime2, Me.LayoutControlItem31, Me.lycitemSpinEdit14, Me.lycitemSpinEdit13, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.lycItemMemoRemark, Me.LayoutControlItem8, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.LayoutControlItem6, Me.LayoutControlItem37, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem2, Me.LayoutControlItem10, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.lycR14, Me.lycR13, Me.LayoutControlItem11, Me.lycR8, Me.lycR7, Me.lycR6, Me.lycR5, Me.lycR4, Me.lycR3, Me.lycR2, Me.lycR1, Me.LayoutControlItem17, Me.lycCustName, Me.LayoutControlItem20, Me.lcyItemPriority, Me.lycItemPickBy, Me.lycAutoPick, Me.lycConvertTo, Me.lycSaveLock, Me.LayoutControlItem38, Me.LycSetGridColumnName, Me.lycPickConfirm, Me.lycVoid, Me.LayoutControlItem15, Me.lycClose, Me.LayoutControlItem16, Me.lycPrint, Me.lycClear, Me.EmptySpaceItem3, Me.EmptySpaceItem8, Me.EmptySpaceItem4, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Editors and buttons
        '
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.txtSearchSoNo.Name = "txtSearchSoNo"
        Me.cmdASearch.Name = "cmdASearch"
        Me.cmdASearch.Text = "Advanced Search"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Search"
        Me.cboStatus.Name = "cboStatus"
        Me.glkSearchCustomer.Name = "glkSearchCustomer"
        Me.glkSearchCustomer.Properties.View = Me.GridView4
        Me.glkPickingList.Name = "glkPickingList"
        Me.glkPickingList.Properties.View = Me.GridView2
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.glkPaymentTerm.Name = "glkPaymentTerm"
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView3
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.MemoReserveCol15.Name = "MemoReserveCol15"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.glkOperationTask.Name = "glkOperationTask"
        Me.glkOperationTask.Properties.View = Me.GridView6
        Me.txtRevision.Name = "txtRevision"
        Me.MemoRemark.Name = "MemoRemark"
        Me.cmdAutoPick.Name = "cmdAutoPick"
        Me.cmdAutoPick.Text = "Auto Pick"
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.ChkShipSameBill.Name = "ChkShipSameBill"
        Me.ChkShipSameBill.Text = "Ship to same as bill to"
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Items"
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Text = ""
        Me.cmdConvertTo.Name = "cmdConvertTo"
        Me.cmdConvertTo.Text = "Convert To"
        Me.cmdSaveLock.Name = "cmdSaveLock"
        Me.cmdSaveLock.Text = "Save && Lock"
        Me.cmdMultipleItem.Name = "cmdMultipleItem"
        Me.cmdMultipleItem.Text = "Multiple Items"
        Me.glkItem.Name = "glkItem"
        Me.glkItem.Properties.View = Me.GridView1
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtStatus.Name = "txtStatus"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.glkCurrency.Name = "glkCurrency"
        Me.txtSoNo.Name = "txtSoNo"
        Me.txtCustPo.Name = "txtCustPo"
        Me.MemoBillto.Name = "MemoBillto"
        Me.txtCustTelNo.Name = "txtCustTelNo"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.spnReserveCol11.Name = "spnReserveCol11"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.txtReserveCol8.Name = "txtReserveCol8"
        Me.txtReserveCol7.Name = "txtReserveCol7"
        Me.txtReserveCol6.Name = "txtReserveCol6"
        Me.txtReserveCol5.Name = "txtReserveCol5"
        Me.cmdEditColName.Name = "cmdEditColName"
        Me.cmdEditColName.Text = "Edit Column Name"
        Me.txtReserveCol4.Name = "txtReserveCol4"
        Me.txtReserveCol3.Name = "txtReserveCol3"
        Me.txtReserveCol2.Name = "txtReserveCol2"
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Text = "Void"
        Me.cmdCustomerFilter.Name = "cmdCustomerFilter"
        Me.cmdCustomerFilter.Text = "..."
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Customize"
        Me.cboAttentionTo.Name = "cboAttentionTo"
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Print"
        Me.glkCustomer.Name = "glkCustomer"
        Me.glkCustomer.Properties.View = Me.GridLookUpEdit1View
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.glkPriority.Name = "glkPriority"
        Me.glkPriority.Properties.View = Me.GridView9
        Me.glkPickBy.Name = "glkPickBy"
        Me.glkPickBy.Properties.View = Me.GridView8
        Me.txtTxnNo.Properties.ReadOnly = True
        Me.txtStatus.Properties.ReadOnly = True
        Me.txtSoNo.Properties.ReadOnly = True
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"By Sales Pickings", "By Sales Orders"})
        '
        'gc
        '
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck, Me.RepcmdDelete, Me.RepDate, Me.RepUOM, Me.RepSearchStock, Me.RepMoreDesc, Me.RepColor, Me.RepEmptyText})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        '
        'gv
        '
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcIdx, Me.gcSalesOrder, Me.gcItem, Me.gcItemDesc, Me.gcMoreDesc, Me.gcRequiredQty, Me.gcPickQty, Me.gcUOM, Me.gcItemRatio, Me.gcSerialNo, Me.gcSerialLoc, Me.gcSearchStock, Me.gcLocColor, Me.gcLotNo, Me.gcBatchNo, Me.gcExpiryDate, Me.gcProduceDate, Me.gcStockPack, Me.gcStockUOM, Me.gcStockItemCode, Me.gcWoNO, Me.gcCustName, Me.gcRowStatus, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcReserveCol6, Me.gcReserveCol7, Me.gcReserveCol8, Me.gcReserveCol9, Me.gcReserveCol10, Me.gcDel})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        Me.gcIdx.Caption = "No"
        Me.gcIdx.FieldName = "IDX"
        Me.gcIdx.Name = "gcIdx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 0
        Me.gcSalesOrder.Caption = "SO No"
        Me.gcSalesOrder.FieldName = "SONo"
        Me.gcSalesOrder.Name = "gcSalesOrder"
        Me.gcSalesOrder.Visible = True
        Me.gcSalesOrder.VisibleIndex = 1
        Me.gcItem.Caption = "Item"
        Me.gcItem.FieldName = "ItemCode"
        Me.gcItem.Name = "gcItem"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 2
        Me.gcItemDesc.Caption = "Description"
        Me.gcItemDesc.FieldName = "fullname"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 3
        Me.gcMoreDesc.Caption = "More Description"
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 4
        Me.gcRequiredQty.Caption = "Required Qty"
        Me.gcRequiredQty.FieldName = "reqQty"
        Me.gcRequiredQty.Name = "gcRequiredQty"
        Me.gcRequiredQty.Visible = True
        Me.gcRequiredQty.VisibleIndex = 5
        Me.gcPickQty.Caption = "Pick Qty"
        Me.gcPickQty.FieldName = "pickQty"
        Me.gcPickQty.Name = "gcPickQty"
        Me.gcPickQty.Visible = True
        Me.gcPickQty.VisibleIndex = 6
        Me.gcUOM.Caption = "UOM"
        Me.gcUOM.ColumnEdit = Me.RepUOM
        Me.gcUOM.FieldName = "UOMCode"
        Me.gcUOM.Name = "gcUOM"
        Me.gcUOM.Visible = True
        Me.gcUOM.VisibleIndex = 7
        Me.gcItemRatio.Caption = "Ratio"
        Me.gcItemRatio.FieldName = "Ratio"
        Me.gcItemRatio.Name = "gcItemRatio"
        Me.gcItemRatio.Visible = True
        Me.gcItemRatio.VisibleIndex = 8
        Me.gcSerialNo.Caption = "Serial No"
        Me.gcSerialNo.FieldName = "SerialNo"
        Me.gcSerialNo.Name = "gcSerialNo"
        Me.gcSerialNo.Visible = True
        Me.gcSerialNo.VisibleIndex = 9
        Me.gcSerialLoc.Caption = "Location"
        Me.gcSerialLoc.FieldName = "LctCode"
        Me.gcSerialLoc.Name = "gcSerialLoc"
        Me.gcSerialLoc.Visible = True
        Me.gcSerialLoc.VisibleIndex = 10
        Me.gcSearchStock.Caption = ""
        Me.gcSearchStock.ColumnEdit = Me.RepSearchStock
        Me.gcSearchStock.FieldName = "SearchStock"
        Me.gcSearchStock.Name = "gcSearchStock"
        Me.gcSearchStock.Visible = True
        Me.gcSearchStock.VisibleIndex = 11
        Me.gcLocColor.Caption = ""
        Me.gcLocColor.ColumnEdit = Me.RepColor
        Me.gcLocColor.FieldName = "LocColor"
        Me.gcLocColor.Name = "gcLocColor"
        Me.gcLocColor.Visible = True
        Me.gcLocColor.VisibleIndex = 12
        Me.gcLotNo.Caption = "Lot No"
        Me.gcLotNo.FieldName = "LotNo"
        Me.gcLotNo.Name = "gcLotNo"
        Me.gcLotNo.Visible = True
        Me.gcLotNo.VisibleIndex = 13
        Me.gcBatchNo.Caption = "Batch No"
        Me.gcBatchNo.FieldName = "BatchNo"
        Me.gcBatchNo.Name = "gcBatchNo"
        Me.gcBatchNo.Visible = True
        Me.gcBatchNo.VisibleIndex = 14
        Me.gcExpiryDate.Caption = "Expiry Date"
        Me.gcExpiryDate.ColumnEdit = Me.RepDate
        Me.gcExpiryDate.FieldName = "ExpiryDate"
        Me.gcExpiryDate.Name = "gcExpiryDate"
        Me.gcExpiryDate.Visible = True
        Me.gcExpiryDate.VisibleIndex = 15
        Me.gcProduceDate.Caption = "Produce Date"
        Me.gcProduceDate.FieldName = "ProduceDate"
        Me.gcProduceDate.Name = "gcProduceDate"
        Me.gcProduceDate.Visible = True
        Me.gcProduceDate.VisibleIndex = 16
        Me.gcStockPack.Caption = "Stock Pack"
        Me.gcStockPack.FieldName = "StockPack"
        Me.gcStockPack.Name = "gcStockPack"
        Me.gcStockPack.Visible = True
        Me.gcStockPack.VisibleIndex = 17
        Me.gcStockUOM.Caption = "Stock UOM"
        Me.gcStockUOM.FieldName = "StockUOM"
        Me.gcStockUOM.Name = "gcStockUOM"
        Me.gcStockUOM.Visible = True
        Me.gcStockUOM.VisibleIndex = 18
        Me.gcStockItemCode.Caption = "Stock Item"
        Me.gcStockItemCode.FieldName = "StockItemCode"
        Me.gcStockItemCode.Name = "gcStockItemCode"
        Me.gcStockItemCode.Visible = True
        Me.gcStockItemCode.VisibleIndex = 19
        Me.gcWoNO.Caption = "WO No"
        Me.gcWoNO.FieldName = "WoNo"
        Me.gcWoNO.Name = "gcWoNO"
        Me.gcWoNO.Visible = True
        Me.gcWoNO.VisibleIndex = 20
        Me.gcCustName.Caption = "Customer"
        Me.gcCustName.FieldName = "CustName"
        Me.gcCustName.Name = "gcCustName"
        Me.gcCustName.Visible = True
        Me.gcCustName.VisibleIndex = 21
        Me.gcRowStatus.Caption = "Status"
        Me.gcRowStatus.FieldName = "SOStatus"
        Me.gcRowStatus.Name = "gcRowStatus"
        Me.gcRowStatus.Visible = True
        Me.gcRowStatus.VisibleIndex = 22
        Me.gcReserveCol1.Caption = "Reserve Col 1"
        Me.gcReserveCol1.FieldName = "ReservedCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 23
        Me.gcReserveCol2.Caption = "Reserve Col 2"
        Me.gcReserveCol2.FieldName = "ReservedCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 24
        Me.gcReserveCol3.Caption = "Reserve Col 3"
        Me.gcReserveCol3.FieldName = "ReservedCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 25
        Me.gcReserveCol4.Caption = "Reserve Col 4"
        Me.gcReserveCol4.FieldName = "ReservedCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 26
        Me.gcReserveCol5.Caption = "Reserve Col 5"
        Me.gcReserveCol5.FieldName = "ReservedCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 27
        Me.gcReserveCol6.Caption = "Reserve Col 6"
        Me.gcReserveCol6.FieldName = "ReservedCol6"
        Me.gcReserveCol6.Name = "gcReserveCol6"
        Me.gcReserveCol6.Visible = True
        Me.gcReserveCol6.VisibleIndex = 28
        Me.gcReserveCol7.Caption = "Reserve Col 7"
        Me.gcReserveCol7.FieldName = "ReservedCol7"
        Me.gcReserveCol7.Name = "gcReserveCol7"
        Me.gcReserveCol7.Visible = True
        Me.gcReserveCol7.VisibleIndex = 29
        Me.gcReserveCol8.Caption = "Reserve Col 8"
        Me.gcReserveCol8.FieldName = "ReservedCol8"
        Me.gcReserveCol8.Name = "gcReserveCol8"
        Me.gcReserveCol8.Visible = True
        Me.gcReserveCol8.VisibleIndex = 30
        Me.gcReserveCol9.Caption = "Reserve Col 9"
        Me.gcReserveCol9.FieldName = "ReservedCol9"
        Me.gcReserveCol9.Name = "gcReserveCol9"
        Me.gcReserveCol9.Visible = True
        Me.gcReserveCol9.VisibleIndex = 31
        Me.gcReserveCol10.Caption = "Reserve Col 10"
        Me.gcReserveCol10.FieldName = "ReservedCol10"
        Me.gcReserveCol10.Name = "gcReserveCol10"
        Me.gcReserveCol10.Visible = True
        Me.gcReserveCol10.VisibleIndex = 32
        Me.gcDel.Caption = ""
        Me.gcDel.ColumnEdit = Me.RepcmdDelete
        Me.gcDel.FieldName = "Delete"
        Me.gcDel.Name = "gcDel"
        Me.gcDel.Visible = True
        Me.gcDel.VisibleIndex = 33
        '
        'gcTxnList
        '
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        '
        'GridViewTxnList
        '
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcSoNo, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.GridControl = Me.gcTxnList
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.GridViewTxnList.OptionsView.ShowGroupPanel = False
        Me.gcTxnNo.Caption = "Picking No"
        Me.gcTxnNo.FieldName = "DocNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcSoNo.Caption = "SO No"
        Me.gcSoNo.FieldName = "SONO"
        Me.gcSoNo.Name = "gcSoNo"
        Me.gcSoNo.Visible = True
        Me.gcSoNo.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "Void"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Date"
        Me.gcTxnDateTime.FieldName = "TxnDate"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev"
        Me.gcRevTxnNo.FieldName = "TxnNo"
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
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView9.Name = "GridView9"
        Me.GridView9.OptionsView.ShowGroupPanel = False
        Me.GridView8.Name = "GridView8"
        Me.GridView8.OptionsView.ShowGroupPanel = False
        '
        'Handlers the pieces name for these events
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmNewPickingList_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmNewPickingList_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.XtraFrmNewPickingList_Closed
        AddHandler Me.glkPriority.ProcessNewValue, AddressOf Me.glkPriority_ProcessNewValue1
        '
        'XtraFrmNewPickingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmNewPickingList"
        Me.Text = "Picking List"
    End Sub
End Class

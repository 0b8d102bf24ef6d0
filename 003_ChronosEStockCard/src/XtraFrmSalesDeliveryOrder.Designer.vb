Partial Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelSearch As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmbSearchBy As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSearchSONo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdASearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents glkSearchCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents glkDoNoList As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycSearchBy As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycListing As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents gcTxnList As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTxnList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTSONO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTxnDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcRevTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView7 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtReserveCol1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents spnReserveCol12 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dtpReserveCol10 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents glkSalesInCharge As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView5 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents HyperLinkEditAttachment As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents HyperLinkAddMoreInfo As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents memoreserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents dtpReserveCol9 As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtRevision As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelSearch = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtSearchSONo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkDoNoList = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSearchBy = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl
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
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.memoreserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtSoNo = New DevExpress.XtraEditors.TextEdit
        Me.txtCustPo = New DevExpress.XtraEditors.TextEdit
        Me.MemoBillto = New DevExpress.XtraEditors.MemoEdit
        Me.txtCustTelNo = New DevExpress.XtraEditors.TextEdit
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit
        Me.cmdEditColName = New DevExpress.XtraEditors.SimpleButton
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit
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
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemDateTime9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemEditColumnName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrint = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConfirm = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCustName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LycPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConvertTo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycitemSalesPerson = New DevExpress.XtraLayout.LayoutControlItem
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcDelete = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.gcItem = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcSerial = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcBatchNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLotNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcPacking = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcExpiryDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcProduceDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.glkCurrency = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lcyItemCurrency = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemGrid = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemAddServ = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemMultipleServices = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.dtDeliveryDate = New DevExpress.XtraEditors.DateEdit
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanelSearch})
        '
        'DockPanelSearch
        '
        Me.DockPanelSearch.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanelSearch.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanelSearch.Name = "DockPanelSearch"
        Me.DockPanelSearch.Options.ShowCloseButton = False
        Me.DockPanelSearch.Size = New System.Drawing.Size(260, 600)
        Me.DockPanelSearch.Text = "Delivery Order List"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.SplitContainerControl1)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.LayoutControl1)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.lycListing)
        Me.SplitContainerControl1.SplitterPosition = 190
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmbSearchBy)
        Me.LayoutControl1.Controls.Add(Me.txtSearchSONo)
        Me.LayoutControl1.Controls.Add(Me.cmdASearch)
        Me.LayoutControl1.Controls.Add(Me.cmdSearch)
        Me.LayoutControl1.Controls.Add(Me.cboStatus)
        Me.LayoutControl1.Controls.Add(Me.glkSearchCustomer)
        Me.LayoutControl1.Controls.Add(Me.glkDoNoList)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.lycSearchBy.Control = Me.cmbSearchBy
        Me.lycSearchBy.Location = New System.Drawing.Point(0, 0)
        Me.lycSearchBy.Name = "lycSearchBy"
        Me.lycSearchBy.Size = New System.Drawing.Size(380, 24)
        Me.lycSearchBy.Text = "Search By"
        Me.LayoutControlItem16.Control = Me.txtSearchSONo
        Me.LayoutControlItem16.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem16.Text = "Search SO No"
        Me.LayoutControlItem17.Control = Me.cmdASearch
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlItem19.Control = Me.cmdSearch
        Me.LayoutControlItem19.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlItem20.Control = Me.cboStatus
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem20.Text = "Status"
        Me.LayoutControlItem21.Control = Me.glkSearchCustomer
        Me.LayoutControlItem21.Location = New System.Drawing.Point(380, 48)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem21.Text = "Search Customer"
        Me.LayoutControlItem3.Control = Me.glkDoNoList
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem3.Text = "Do No List"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycSearchBy, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'lycListing
        '
        Me.lycListing.Controls.Add(Me.gcTxnList)
        Me.lycListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycListing.Name = "lycListing"
        Me.lycListing.Root = Me.LayoutControlGroup7
        Me.LayoutControlItem1.Control = Me.gcTxnList
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem1.TextVisible = False
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.spnReserveCol12)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.memoreserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.LabelControl4)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.cmdConvertTo)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.txtSoNo)
        Me.lycMain.Controls.Add(Me.txtCustPo)
        Me.lycMain.Controls.Add(Me.MemoBillto)
        Me.lycMain.Controls.Add(Me.txtCustTelNo)
        Me.lycMain.Controls.Add(Me.glkPaymentTerm)
        Me.lycMain.Controls.Add(Me.spnReserveCol11)
        Me.lycMain.Controls.Add(Me.txtReserveCol8)
        Me.lycMain.Controls.Add(Me.txtReserveCol7)
        Me.lycMain.Controls.Add(Me.txtReserveCol6)
        Me.lycMain.Controls.Add(Me.txtReserveCol5)
        Me.lycMain.Controls.Add(Me.cmdEditColName)
        Me.lycMain.Controls.Add(Me.txtReserveCol4)
        Me.lycMain.Controls.Add(Me.txtReserveCol3)
        Me.lycMain.Controls.Add(Me.txtReserveCol2)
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
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.cmdMultipleServices)
        Me.lycMain.Controls.Add(Me.glkServices)
        Me.lycMain.Controls.Add(Me.dtDeliveryDate)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem9.Control = Me.txtReserveCol1
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem9.Text = "Reserve Col1"
        Me.LayoutControlItem45.Control = Me.spnReserveCol12
        Me.LayoutControlItem45.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem45.Text = "Reserve Col12"
        Me.LayoutControlItem2.Control = Me.dtpReserveCol10
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem2.Text = "Reserve Col10"
        Me.LayoutControlItem4.Control = Me.glkSalesInCharge
        Me.LayoutControlItem4.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem4.Text = "Sales In Charge"
        Me.LayoutControlItem18.Control = Me.HyperLinkEditAttachment
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem18.TextVisible = False
        Me.LayoutControlItem5.Control = Me.HyperLinkAddMoreInfo
        Me.LayoutControlItem5.Location = New System.Drawing.Point(380, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlItem6.Control = Me.memoreserveCol15
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem6.Text = "Memoreserve Col15"
        Me.LayoutControlItem7.Control = Me.spnReserveCol14
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "Reserve Col14"
        Me.LayoutControlItem14.Control = Me.spnReserveCol13
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Reserve Col13"
        Me.LayoutControlItem27.Control = Me.dtpReserveCol9
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem27.Text = "Reserve Col9"
        Me.LayoutControlItem31.Control = Me.txtRevision
        Me.LayoutControlItem31.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem31.Text = "Revision"
        Me.LayoutControlItem32.Control = Me.txtFaxNo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Fax No"
        Me.LayoutControlItem8.Control = Me.ChkShipSameBill
        Me.LayoutControlItem8.Location = New System.Drawing.Point(380, 180)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlItem26.Control = Me.LabelControl4
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.TextVisible = False
        Me.LayoutControlItem36.Control = Me.lblLine
        Me.LayoutControlItem36.Location = New System.Drawing.Point(380, 204)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.TextVisible = False
        Me.LayoutControlItem29.Control = Me.MemoRemark
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 228)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem29.Text = "Remark"
        Me.lycConvertTo.Control = Me.cmdConvertTo
        Me.lycConvertTo.Location = New System.Drawing.Point(0, 288)
        Me.lycConvertTo.Name = "lycConvertTo"
        Me.lycConvertTo.Size = New System.Drawing.Size(380, 26)
        Me.lycConvertTo.TextVisible = False
        Me.LayoutControlItem23.Control = Me.dtTxnDate
        Me.LayoutControlItem23.Location = New System.Drawing.Point(380, 288)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.Text = "Txn Date"
        Me.LayoutControlItem43.Control = Me.txtStatus
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Status"
        Me.LayoutControlItem44.Control = Me.txtTxnNo
        Me.LayoutControlItem44.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem44.Text = "Txn No"
        Me.LayoutControlItem22.Control = Me.txtSoNo
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem22.Text = "So No"
        Me.LayoutControlItem25.Control = Me.txtCustPo
        Me.LayoutControlItem25.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem25.Text = "Cust Po"
        Me.LayoutControlItem28.Control = Me.MemoBillto
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem28.Text = "Billto"
        Me.LayoutControlItem30.Control = Me.txtCustTelNo
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 420)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem30.Text = "Cust Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 420)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlItem10.Control = Me.spnReserveCol11
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 444)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Reserve Col11"
        Dim lyItemtxtReserveCol8 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol8.Control = Me.txtReserveCol8
        lyItemtxtReserveCol8.Location = New System.Drawing.Point(380, 444)
        lyItemtxtReserveCol8.Name = "lyItemtxtReserveCol8"
        lyItemtxtReserveCol8.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol8.Text = "Reserve Col8"
        Dim lyItemtxtReserveCol7 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol7.Control = Me.txtReserveCol7
        lyItemtxtReserveCol7.Location = New System.Drawing.Point(0, 468)
        lyItemtxtReserveCol7.Name = "lyItemtxtReserveCol7"
        lyItemtxtReserveCol7.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol7.Text = "Reserve Col7"
        Dim lyItemtxtReserveCol6 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol6.Control = Me.txtReserveCol6
        lyItemtxtReserveCol6.Location = New System.Drawing.Point(380, 468)
        lyItemtxtReserveCol6.Name = "lyItemtxtReserveCol6"
        lyItemtxtReserveCol6.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol6.Text = "Reserve Col6"
        Dim lyItemtxtReserveCol5 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol5.Control = Me.txtReserveCol5
        lyItemtxtReserveCol5.Location = New System.Drawing.Point(0, 492)
        lyItemtxtReserveCol5.Name = "lyItemtxtReserveCol5"
        lyItemtxtReserveCol5.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol5.Text = "Reserve Col5"
        Dim lyItemcmdEditColName As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdEditColName.Control = Me.cmdEditColName
        lyItemcmdEditColName.Location = New System.Drawing.Point(380, 492)
        lyItemcmdEditColName.Name = "lyItemcmdEditColName"
        lyItemcmdEditColName.Size = New System.Drawing.Size(380, 26)
        lyItemcmdEditColName.TextVisible = False
        Dim lyItemtxtReserveCol4 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol4.Control = Me.txtReserveCol4
        lyItemtxtReserveCol4.Location = New System.Drawing.Point(0, 516)
        lyItemtxtReserveCol4.Name = "lyItemtxtReserveCol4"
        lyItemtxtReserveCol4.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol4.Text = "Reserve Col4"
        Dim lyItemtxtReserveCol3 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol3.Control = Me.txtReserveCol3
        lyItemtxtReserveCol3.Location = New System.Drawing.Point(380, 516)
        lyItemtxtReserveCol3.Name = "lyItemtxtReserveCol3"
        lyItemtxtReserveCol3.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol3.Text = "Reserve Col3"
        Dim lyItemtxtReserveCol2 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol2.Control = Me.txtReserveCol2
        lyItemtxtReserveCol2.Location = New System.Drawing.Point(0, 540)
        lyItemtxtReserveCol2.Name = "lyItemtxtReserveCol2"
        lyItemtxtReserveCol2.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol2.Text = "Reserve Col2"
        Me.lycConfirm.Control = Me.cmdConfirm
        Me.lycConfirm.Location = New System.Drawing.Point(380, 540)
        Me.lycConfirm.Name = "lycConfirm"
        Me.lycConfirm.Size = New System.Drawing.Size(380, 26)
        Me.lycConfirm.TextVisible = False
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.Location = New System.Drawing.Point(0, 564)
        Me.lycVoid.Name = "lycVoid"
        Me.lycVoid.Size = New System.Drawing.Size(380, 26)
        Me.lycVoid.TextVisible = False
        Me.lycSave.Control = Me.cmdSave
        Me.lycSave.Location = New System.Drawing.Point(380, 564)
        Me.lycSave.Name = "lycSave"
        Me.lycSave.Size = New System.Drawing.Size(380, 26)
        Me.lycSave.TextVisible = False
        Dim lyItemcmdCustomerFilter As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdCustomerFilter.Control = Me.cmdCustomerFilter
        lyItemcmdCustomerFilter.Location = New System.Drawing.Point(0, 588)
        lyItemcmdCustomerFilter.Name = "lyItemcmdCustomerFilter"
        lyItemcmdCustomerFilter.Size = New System.Drawing.Size(380, 26)
        lyItemcmdCustomerFilter.TextVisible = False
        Me.lycClose.Control = Me.cmdClose
        Me.lycClose.Location = New System.Drawing.Point(380, 588)
        Me.lycClose.Name = "lycClose"
        Me.lycClose.Size = New System.Drawing.Size(380, 26)
        Me.lycClose.TextVisible = False
        Dim lyItemcmdShowCustForm As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdShowCustForm.Control = Me.cmdShowCustForm
        lyItemcmdShowCustForm.Location = New System.Drawing.Point(0, 612)
        lyItemcmdShowCustForm.Name = "lyItemcmdShowCustForm"
        lyItemcmdShowCustForm.Size = New System.Drawing.Size(380, 26)
        lyItemcmdShowCustForm.TextVisible = False
        Dim lyItemcboAttentionTo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcboAttentionTo.Control = Me.cboAttentionTo
        lyItemcboAttentionTo.Location = New System.Drawing.Point(380, 612)
        lyItemcboAttentionTo.Name = "lyItemcboAttentionTo"
        lyItemcboAttentionTo.Size = New System.Drawing.Size(380, 24)
        lyItemcboAttentionTo.Text = "Attention To"
        Me.lycPrint.Control = Me.cmdPrint
        Me.lycPrint.Location = New System.Drawing.Point(0, 636)
        Me.lycPrint.Name = "lycPrint"
        Me.lycPrint.Size = New System.Drawing.Size(380, 26)
        Me.lycPrint.TextVisible = False
        Dim lyItemglkCustomer As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkCustomer.Control = Me.glkCustomer
        lyItemglkCustomer.Location = New System.Drawing.Point(380, 636)
        lyItemglkCustomer.Name = "lyItemglkCustomer"
        lyItemglkCustomer.Size = New System.Drawing.Size(380, 24)
        lyItemglkCustomer.Text = "Customer"
        Me.lycClear.Control = Me.cmdClear
        Me.lycClear.Location = New System.Drawing.Point(0, 660)
        Me.lycClear.Name = "lycClear"
        Me.lycClear.Size = New System.Drawing.Size(380, 26)
        Me.lycClear.TextVisible = False
        Dim lyItemgc As New DevExpress.XtraLayout.LayoutControlItem
        lyItemgc.Control = Me.gc
        lyItemgc.Location = New System.Drawing.Point(0, 684)
        lyItemgc.Name = "lyItemgc"
        lyItemgc.Size = New System.Drawing.Size(760, 300)
        lyItemgc.TextVisible = False
        Me.lcyItemCurrency.Control = Me.glkCurrency
        Me.lcyItemCurrency.Location = New System.Drawing.Point(0, 984)
        Me.lcyItemCurrency.Name = "lcyItemCurrency"
        Me.lcyItemCurrency.Size = New System.Drawing.Size(380, 24)
        Me.lcyItemCurrency.Text = "Currency"
        Me.lycItemMultipleServices.Control = Me.cmdMultipleServices
        Me.lycItemMultipleServices.Location = New System.Drawing.Point(380, 984)
        Me.lycItemMultipleServices.Name = "lycItemMultipleServices"
        Me.lycItemMultipleServices.Size = New System.Drawing.Size(380, 26)
        Me.lycItemMultipleServices.TextVisible = False
        Dim lyItemglkServices As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkServices.Control = Me.glkServices
        lyItemglkServices.Location = New System.Drawing.Point(0, 1008)
        lyItemglkServices.Name = "lyItemglkServices"
        lyItemglkServices.Size = New System.Drawing.Size(380, 24)
        lyItemglkServices.Text = "Services"
        Dim lyItemdtDeliveryDate As New DevExpress.XtraLayout.LayoutControlItem
        lyItemdtDeliveryDate.Control = Me.dtDeliveryDate
        lyItemdtDeliveryDate.Location = New System.Drawing.Point(380, 1008)
        lyItemdtDeliveryDate.Name = "lyItemdtDeliveryDate"
        lyItemdtDeliveryDate.Size = New System.Drawing.Size(380, 24)
        lyItemdtDeliveryDate.Text = "Delivery Date"
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem45, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem18, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem8, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.lycConvertTo, Me.LayoutControlItem23, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem22, Me.LayoutControlItem25, Me.LayoutControlItem28, Me.LayoutControlItem30, Me.LycPaymentTerm, Me.LayoutControlItem10, lyItemtxtReserveCol8, lyItemtxtReserveCol7, lyItemtxtReserveCol6, lyItemtxtReserveCol5, lyItemcmdEditColName, lyItemtxtReserveCol4, lyItemtxtReserveCol3, lyItemtxtReserveCol2, Me.lycConfirm, Me.lycVoid, Me.lycSave, lyItemcmdCustomerFilter, Me.lycClose, lyItemcmdShowCustForm, lyItemcboAttentionTo, Me.lycPrint, lyItemglkCustomer, Me.lycClear, lyItemgc, Me.lcyItemCurrency, Me.lycItemMultipleServices, lyItemglkServices, lyItemdtDeliveryDate})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Editors, buttons, lookups and grids
        '
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.txtSearchSONo.Name = "txtSearchSONo"
        Me.cmdASearch.Name = "cmdASearch"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Search"
        Me.cboStatus.Name = "cboStatus"
        Me.glkSearchCustomer.Name = "glkSearchCustomer"
        Me.glkSearchCustomer.Properties.View = Me.GridView1
        Me.glkDoNoList.Name = "glkDoNoList"
        Me.glkDoNoList.Properties.View = Me.GridView6
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView5
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.memoreserveCol15.Name = "memoreserveCol15"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.txtRevision.Name = "txtRevision"
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.ChkShipSameBill.Name = "ChkShipSameBill"
        Me.ChkShipSameBill.Properties.Caption = "Ship Same Bill"
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = ""
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Text = ""
        Me.MemoRemark.Name = "MemoRemark"
        Me.cmdConvertTo.Name = "cmdConvertTo"
        Me.cmdConvertTo.Text = "Convert To"
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtStatus.Name = "txtStatus"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.txtSoNo.Name = "txtSoNo"
        Me.txtCustPo.Name = "txtCustPo"
        Me.MemoBillto.Name = "MemoBillto"
        Me.txtCustTelNo.Name = "txtCustTelNo"
        Me.glkPaymentTerm.Name = "glkPaymentTerm"
        Me.spnReserveCol11.Name = "spnReserveCol11"
        Me.txtReserveCol8.Name = "txtReserveCol8"
        Me.txtReserveCol7.Name = "txtReserveCol7"
        Me.txtReserveCol6.Name = "txtReserveCol6"
        Me.txtReserveCol5.Name = "txtReserveCol5"
        Me.cmdEditColName.Name = "cmdEditColName"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.txtReserveCol4.Name = "txtReserveCol4"
        Me.txtReserveCol3.Name = "txtReserveCol3"
        Me.txtReserveCol2.Name = "txtReserveCol2"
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
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.glkCurrency.Name = "glkCurrency"
        Me.glkCurrency.Properties.View = Me.GridView2
        Me.cmdMultipleServices.Name = "cmdMultipleServices"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.glkServices.Name = "glkServices"
        Me.glkServices.Properties.View = Me.GridView3
        Me.dtDeliveryDate.Name = "dtDeliveryDate"
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Delivery Order", "Sales", "Pickings", "Sales Pack", "Invoices"})
        '
        'gcTxnList
        '
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.FieldName = "strTxnNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.FieldName = "strCode"
        Me.gcTSONO.Name = "gcTSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "strStatus"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.FieldName = "dtTxnDate"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.FieldName = "strName"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        '
        'gc
        '
        Me.gc.Name = "gc"
        Me.gc.MainView = Me.gv
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepcmdDelete, Me.RepUOM, Me.RepMoreDesc})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcDelete, Me.gcItem, Me.gcItemDesc, Me.gcItemUOM, Me.gcQty, Me.gcSerial, Me.gcBatchNo, Me.gcLotNo, Me.gcPacking, Me.gcExpiryDate, Me.gcProduceDate, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcMoreDesc})
        Me.gv.Name = "gv"
        Me.gcDelete.Caption = "Remove"
        Me.gcDelete.FieldName = "Remove"
        Me.gcDelete.Name = "gcDelete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 0
        Me.gcItem.Caption = "Item Code"
        Me.gcItem.FieldName = "ItemCode"
        Me.gcItem.Name = "gcItem"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 1
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.FieldName = "ItemDesc"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 2
        Me.gcItemUOM.Caption = "UOM"
        Me.gcItemUOM.FieldName = "UOM"
        Me.gcItemUOM.Name = "gcItemUOM"
        Me.gcItemUOM.Visible = True
        Me.gcItemUOM.VisibleIndex = 3
        Me.gcQty.Caption = "Qty"
        Me.gcQty.FieldName = "Qty"
        Me.gcQty.Name = "gcQty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 4
        Me.gcSerial.Caption = "Serial No"
        Me.gcSerial.FieldName = "SerialNo"
        Me.gcSerial.Name = "gcSerial"
        Me.gcSerial.Visible = True
        Me.gcSerial.VisibleIndex = 5
        Me.gcBatchNo.Caption = "Batch No"
        Me.gcBatchNo.FieldName = "BatchNo"
        Me.gcBatchNo.Name = "gcBatchNo"
        Me.gcBatchNo.Visible = True
        Me.gcBatchNo.VisibleIndex = 6
        Me.gcLotNo.Caption = "Lot No"
        Me.gcLotNo.FieldName = "LotNo"
        Me.gcLotNo.Name = "gcLotNo"
        Me.gcLotNo.Visible = True
        Me.gcLotNo.VisibleIndex = 7
        Me.gcPacking.Caption = "Packing"
        Me.gcPacking.FieldName = "Packing"
        Me.gcPacking.Name = "gcPacking"
        Me.gcPacking.Visible = True
        Me.gcPacking.VisibleIndex = 8
        Me.gcExpiryDate.Caption = "Expiry Date"
        Me.gcExpiryDate.FieldName = "ExpiryDate"
        Me.gcExpiryDate.Name = "gcExpiryDate"
        Me.gcExpiryDate.Visible = True
        Me.gcExpiryDate.VisibleIndex = 9
        Me.gcProduceDate.Caption = "Produce Date"
        Me.gcProduceDate.FieldName = "ProduceDate"
        Me.gcProduceDate.Name = "gcProduceDate"
        Me.gcProduceDate.Visible = True
        Me.gcProduceDate.VisibleIndex = 10
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 11
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 12
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 13
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 14
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 15
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 16
        '
        'XtraFrmSalesDeliveryOrder
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmSalesDeliveryOrder_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmSalesDeliveryOrder_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.XtraFrmSalesDeliveryOrder_FormClosed
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelSearch)
        Me.Name = "XtraFrmSalesDeliveryOrder"
        Me.Text = "Delivery Order"
    End Sub
End Class

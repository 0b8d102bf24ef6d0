Partial Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents NavGroupSearch As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer1 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents cboItemCode As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView6 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdItemFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavBarControl1 As DevExpress.XtraNavBar.NavBarControl
    Friend WithEvents NavBarGroup1 As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents NavBarGroupControlContainer2 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdAddItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridLookUpEdit1 As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents NavBarGroupControlContainer3 As DevExpress.XtraNavBar.NavBarGroupControlContainer
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdViewQuote As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewTxn As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumnTxnNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnDateTime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumnTxnStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdCopySO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents NavGroupTxn As DevExpress.XtraNavBar.NavBarGroup
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemDateEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepositoryItemGridLookUpEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents GridView9 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtLessDeposit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDeliveryCharges As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents dtpReqDelivery As DevExpress.XtraEditors.DateEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton
        Me.cmdDup = New DevExpress.XtraEditors.SimpleButton
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtCustPo = New DevExpress.XtraEditors.TextEdit
        Me.MemoBilLTo = New DevExpress.XtraEditors.MemoEdit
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
        Me.txtNetAmount = New DevExpress.XtraEditors.TextEdit
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.glkCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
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
        Me.lycClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrint = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConfirm = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycDuplicate = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConvertTo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelLeft = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.txtSearchQuoteNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycitemSearchCust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItembtnSearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.lycItemBtnASearch = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSearchSO = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.glkSONo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.gcItemPrice = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDiscount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDeliveryQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.NavGroupSearch = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroupControlContainer1 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.cboItemCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdItemFilter = New DevExpress.XtraEditors.SimpleButton
        Me.NavBarControl1 = New DevExpress.XtraNavBar.NavBarControl
        Me.NavBarGroup1 = New DevExpress.XtraNavBar.NavBarGroup
        Me.NavBarGroupControlContainer2 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.cmdAddItem = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton
        Me.GridLookUpEdit1 = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.NavBarGroupControlContainer3 = New DevExpress.XtraNavBar.NavBarGroupControlContainer
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton
        Me.cmdViewQuote = New DevExpress.XtraEditors.SimpleButton
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxn = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumnTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumnTxnStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdCopySO = New DevExpress.XtraEditors.SimpleButton
        Me.NavGroupTxn = New DevExpress.XtraNavBar.NavBarGroup
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.txtLessDeposit = New DevExpress.XtraEditors.TextEdit
        Me.txtDeliveryCharges = New DevExpress.XtraEditors.TextEdit
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.dtpReqDelivery = New DevExpress.XtraEditors.DateEdit
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkTaxScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcLocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcFromCurr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcToCurr = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTaxScheme = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gctaxAmount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txtTxnTaxAmount = New DevExpress.XtraEditors.TextEdit
        Me.lycTxnTaxAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepTaxScheme = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit4View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkPriceScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView12 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.cmdLoadSOExcel = New DevExpress.XtraEditors.SimpleButton
        Me.lycImportSalesOrder = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.DockPanelLeft.Text = "Sales Order List"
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
        Me.lycSearch.Controls.Add(Me.glkSONo)
        Me.lycSearch.Controls.Add(Me.txtSearchQuoteNo)
        Me.lycSearch.Controls.Add(Me.glkSearchCustomer)
        Me.lycSearch.Controls.Add(Me.cboStatus)
        Me.lycSearch.Controls.Add(Me.cmdSearch)
        Me.lycSearch.Controls.Add(Me.cmdASearch)
        Me.lycSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycSearch.Name = "lycSearch"
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Dim lyItemcmbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        Dim lyItemtxtSearchQuoteNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmbSearchBy.Control = Me.cmbSearchBy
        lyItemcmbSearchBy.Location = New System.Drawing.Point(0, 0)
        lyItemcmbSearchBy.Name = "lyItemcmbSearchBy"
        lyItemcmbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcmbSearchBy.Text = "Search By"
        Me.lycItemSearchSO.Control = Me.glkSONo
        Me.lycItemSearchSO.Location = New System.Drawing.Point(380, 0)
        Me.lycItemSearchSO.Name = "lycItemSearchSO"
        Me.lycItemSearchSO.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchSO.Text = "SO No"
        lyItemtxtSearchQuoteNo.Control = Me.txtSearchQuoteNo
        lyItemtxtSearchQuoteNo.Location = New System.Drawing.Point(0, 24)
        lyItemtxtSearchQuoteNo.Name = "lyItemtxtSearchQuoteNo"
        lyItemtxtSearchQuoteNo.Size = New System.Drawing.Size(380, 24)
        lyItemtxtSearchQuoteNo.Text = "Quotation No"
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
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemcmbSearchBy, Me.lycItemSearchSO, lyItemtxtSearchQuoteNo, Me.lycitemSearchCust, Me.lycItemSearchStatus, Me.lycItembtnSearch, Me.lycItemBtnASearch})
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
        Me.lycMain.Controls.Add(Me.glkServices)
        Me.lycMain.Controls.Add(Me.cmdConvertTo)
        Me.lycMain.Controls.Add(Me.cmdDup)
        Me.lycMain.Controls.Add(Me.cmdMultipleItem)
        Me.lycMain.Controls.Add(Me.glkItem)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.txtCustPo)
        Me.lycMain.Controls.Add(Me.MemoBilLTo)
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
        Me.lycMain.Controls.Add(Me.txtNetAmount)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.glkCustomer)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.cmdMultipleServices)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.txtLessDeposit)
        Me.lycMain.Controls.Add(Me.txtDeliveryCharges)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.dtpReqDelivery)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.glkTaxScheme)
        Me.lycMain.Controls.Add(Me.MemoReserveCol15)
        Me.lycMain.Controls.Add(Me.txtTxnTaxAmount)
        Me.lycMain.Controls.Add(Me.glkPriceScheme)
        Me.lycMain.Controls.Add(Me.cmdLoadSOExcel)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem1.Control = Me.glkServices
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem1.Text = "Services"
        Me.LayoutControlItem14.Control = Me.glkItem
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Item"
        Me.LayoutControlItem27.Control = Me.txtStatus
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem27.Text = "Status"
        Me.LayoutControlItem31.Control = Me.glkCurrency
        Me.LayoutControlItem31.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem31.Text = "Selling Currency"
        Me.LayoutControlItem32.Control = Me.txtTxnNo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "SO No"
        Me.LayoutControlItem34.Control = Me.txtCustPo
        Me.LayoutControlItem34.Location = New System.Drawing.Point(380, 48)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem34.Text = "Customer PO"
        Me.LayoutControlItem26.Control = Me.MemoBilLTo
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem26.Text = "Bill To"
        Me.LayoutControlItem29.Control = Me.txtCustTelNo
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 132)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.lycR14.Control = Me.spnReserveCol12
        Me.lycR14.Location = New System.Drawing.Point(0, 156)
        Me.lycR14.Name = "lycR14"
        Me.lycR14.Size = New System.Drawing.Size(380, 24)
        Me.lycR14.Text = "Reserve Col 12"
        Me.lycR13.Control = Me.spnReserveCol11
        Me.lycR13.Location = New System.Drawing.Point(380, 156)
        Me.lycR13.Name = "lycR13"
        Me.lycR13.Size = New System.Drawing.Size(380, 24)
        Me.lycR13.Text = "Reserve Col 11"
        Me.lycR12.Control = Me.dtpReserveCol10
        Me.lycR12.Location = New System.Drawing.Point(0, 180)
        Me.lycR12.Name = "lycR12"
        Me.lycR12.Size = New System.Drawing.Size(380, 24)
        Me.lycR12.Text = "Reserve Col 10"
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(380, 180)
        Me.lycR8.Name = "lycR8"
        Me.lycR8.Size = New System.Drawing.Size(380, 24)
        Me.lycR8.Text = "Reserve Col 8"
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(0, 204)
        Me.lycR7.Name = "lycR7"
        Me.lycR7.Size = New System.Drawing.Size(380, 24)
        Me.lycR7.Text = "Reserve Col 7"
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(380, 204)
        Me.lycR6.Name = "lycR6"
        Me.lycR6.Size = New System.Drawing.Size(380, 24)
        Me.lycR6.Text = "Reserve Col 6"
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(0, 228)
        Me.lycR5.Name = "lycR5"
        Me.lycR5.Size = New System.Drawing.Size(380, 24)
        Me.lycR5.Text = "Reserve Col 5"
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(380, 228)
        Me.lycR4.Name = "lycR4"
        Me.lycR4.Size = New System.Drawing.Size(380, 24)
        Me.lycR4.Text = "Reserve Col 4"
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(0, 252)
        Me.lycR3.Name = "lycR3"
        Me.lycR3.Size = New System.Drawing.Size(380, 24)
        Me.lycR3.Text = "Reserve Col 3"
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(380, 252)
        Me.lycR2.Name = "lycR2"
        Me.lycR2.Size = New System.Drawing.Size(380, 24)
        Me.lycR2.Text = "Reserve Col 2"
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(0, 276)
        Me.lycR1.Name = "lycR1"
        Me.lycR1.Size = New System.Drawing.Size(380, 24)
        Me.lycR1.Text = "Reserve Col 1"
        Me.lycNetAmount.Control = Me.txtNetAmount
        Me.lycNetAmount.Location = New System.Drawing.Point(380, 276)
        Me.lycNetAmount.Name = "lycNetAmount"
        Me.lycNetAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycNetAmount.Text = "Net Amount"
        Me.LayoutControlItem19.Control = Me.cboAttentionTo
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 300)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem19.Text = "Attention To"
        Me.lycCustName.Control = Me.glkCustomer
        Me.lycCustName.Location = New System.Drawing.Point(380, 300)
        Me.lycCustName.Name = "lycCustName"
        Me.lycCustName.Size = New System.Drawing.Size(380, 24)
        Me.lycCustName.Text = "Customer"
        Me.LayoutControlItem41.Control = Me.txtRevision
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 324)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem41.Text = "Revision"
        Me.LayoutControlItem37.Control = Me.HyperLinkAddMoreInfo
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 324)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem37.Text = "More Info"
        Me.LayoutControlItem43.Control = Me.HyperLinkEditAttachment
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 348)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Attachment"
        Me.LayoutControlItem44.Control = Me.gc
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 372)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem44.TextVisible = False
        Me.LayoutControlItem45.Control = Me.dtTxnDate
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 672)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem45.Text = "Date"
        Me.LayoutControlItem2.Control = Me.txtFaxNo
        Me.LayoutControlItem2.Location = New System.Drawing.Point(380, 672)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem2.Text = "Fax No"
        Me.LayoutControlItem3.Control = Me.ChkShipSameBill
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 696)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem3.TextVisible = False
        Me.LayoutControlItem16.Control = Me.lblLine
        Me.LayoutControlItem16.Location = New System.Drawing.Point(380, 696)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlItem17.Control = Me.txtLessDeposit
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 720)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem17.Text = "Less Deposit"
        Me.LayoutControlItem30.Control = Me.txtDeliveryCharges
        Me.LayoutControlItem30.Location = New System.Drawing.Point(380, 720)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem30.Text = "Delivery Charges"
        Me.LayoutControlItem46.Control = Me.MemoRemark
        Me.LayoutControlItem46.Location = New System.Drawing.Point(0, 744)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem46.Text = "Remarks"
        Me.LayoutControlItem48.Control = Me.dtpReqDelivery
        Me.LayoutControlItem48.Location = New System.Drawing.Point(0, 804)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem48.Text = "Request Delivery"
        Me.LayoutControlItem10.Control = Me.dtpReserveCol9
        Me.LayoutControlItem10.Location = New System.Drawing.Point(380, 804)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Reserve Col 9"
        Me.LayoutControlItem11.Control = Me.spnReserveCol14
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 828)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem11.Text = "Reserve Col 14"
        Me.LayoutControlItem15.Control = Me.spnReserveCol13
        Me.LayoutControlItem15.Location = New System.Drawing.Point(380, 828)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem15.Text = "Reserve Col 13"
        Me.LayoutControlItem22.Control = Me.glkSalesInCharge
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 852)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem22.Text = "Sales In Charge"
        Me.LayoutControlItem8.Control = Me.glkTaxScheme
        Me.LayoutControlItem8.Location = New System.Drawing.Point(380, 852)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem8.Text = "Tax Scheme"
        Me.LayoutControlItem28.Control = Me.MemoReserveCol15
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 876)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem28.Text = "Reserve Col 15"
        Me.lycTxnTaxAmount.Control = Me.txtTxnTaxAmount
        Me.lycTxnTaxAmount.Location = New System.Drawing.Point(0, 936)
        Me.lycTxnTaxAmount.Name = "lycTxnTaxAmount"
        Me.lycTxnTaxAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycTxnTaxAmount.Text = "Tax Amount"
        Me.LayoutControlItem36.Control = Me.glkPriceScheme
        Me.LayoutControlItem36.Location = New System.Drawing.Point(380, 936)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.Text = "Price Scheme"
        Me.lycConvertTo.Control = Me.cmdConvertTo
        Me.lycConvertTo.Location = New System.Drawing.Point(0, 960)
        Me.lycConvertTo.Name = "lycConvertTo"
        Me.lycConvertTo.Size = New System.Drawing.Size(120, 26)
        Me.lycConvertTo.TextVisible = False
        Me.lycDuplicate.Control = Me.cmdDup
        Me.lycDuplicate.Location = New System.Drawing.Point(120, 960)
        Me.lycDuplicate.Name = "lycDuplicate"
        Me.lycDuplicate.Size = New System.Drawing.Size(120, 26)
        Me.lycDuplicate.TextVisible = False
        Me.LayoutControlItem7.Control = Me.cmdMultipleItem
        Me.LayoutControlItem7.Location = New System.Drawing.Point(240, 960)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlItem38.Control = Me.cmdEditColName
        Me.LayoutControlItem38.Location = New System.Drawing.Point(360, 960)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem38.TextVisible = False
        Me.lycConfirm.Control = Me.cmdConfirm
        Me.lycConfirm.Location = New System.Drawing.Point(480, 960)
        Me.lycConfirm.Name = "lycConfirm"
        Me.lycConfirm.Size = New System.Drawing.Size(120, 26)
        Me.lycConfirm.TextVisible = False
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.Location = New System.Drawing.Point(600, 960)
        Me.lycVoid.Name = "lycVoid"
        Me.lycVoid.Size = New System.Drawing.Size(120, 26)
        Me.lycVoid.TextVisible = False
        Me.lycSave.Control = Me.cmdSave
        Me.lycSave.Location = New System.Drawing.Point(720, 960)
        Me.lycSave.Name = "lycSave"
        Me.lycSave.Size = New System.Drawing.Size(120, 26)
        Me.lycSave.TextVisible = False
        Me.LayoutControlItem18.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem18.Location = New System.Drawing.Point(840, 960)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem18.TextVisible = False
        Me.lycClose.Control = Me.cmdClose
        Me.lycClose.Location = New System.Drawing.Point(960, 960)
        Me.lycClose.Name = "lycClose"
        Me.lycClose.Size = New System.Drawing.Size(120, 26)
        Me.lycClose.TextVisible = False
        Me.lycPrint.Control = Me.cmdPrint
        Me.lycPrint.Location = New System.Drawing.Point(1080, 960)
        Me.lycPrint.Name = "lycPrint"
        Me.lycPrint.Size = New System.Drawing.Size(120, 26)
        Me.lycPrint.TextVisible = False
        Me.lycClear.Control = Me.cmdClear
        Me.lycClear.Location = New System.Drawing.Point(1200, 960)
        Me.lycClear.Name = "lycClear"
        Me.lycClear.Size = New System.Drawing.Size(120, 26)
        Me.lycClear.TextVisible = False
        Me.LayoutControlItem23.Control = Me.cmdShowCustForm
        Me.LayoutControlItem23.Location = New System.Drawing.Point(1320, 960)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem23.TextVisible = False
        Me.LayoutControlItem25.Control = Me.cmdMultipleServices
        Me.LayoutControlItem25.Location = New System.Drawing.Point(1440, 960)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(120, 26)
        Me.LayoutControlItem25.TextVisible = False
        Me.lycImportSalesOrder.Control = Me.cmdLoadSOExcel
        Me.lycImportSalesOrder.Location = New System.Drawing.Point(1560, 960)
        Me.lycImportSalesOrder.Name = "lycImportSalesOrder"
        Me.lycImportSalesOrder.Size = New System.Drawing.Size(120, 26)
        Me.lycImportSalesOrder.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.LayoutControlItem26, Me.LayoutControlItem29, Me.LycPaymentTerm, Me.lycR14, Me.lycR13, Me.lycR12, Me.lycR8, Me.lycR7, Me.lycR6, Me.lycR5, Me.lycR4, Me.lycR3, Me.lycR2, Me.lycR1, Me.lycNetAmount, Me.LayoutControlItem19, Me.lycCustName, Me.LayoutControlItem41, Me.LayoutControlItem37, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem30, Me.LayoutControlItem46, Me.LayoutControlItem48, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem15, Me.LayoutControlItem22, Me.LayoutControlItem8, Me.LayoutControlItem28, Me.lycTxnTaxAmount, Me.LayoutControlItem36, Me.lycConvertTo, Me.lycDuplicate, Me.LayoutControlItem7, Me.LayoutControlItem38, Me.lycConfirm, Me.lycVoid, Me.lycSave, Me.LayoutControlItem18, Me.lycClose, Me.lycPrint, Me.lycClear, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.lycImportSalesOrder, Me.EmptySpaceItem3, Me.EmptySpaceItem8, Me.EmptySpaceItem4, Me.EmptySpaceItem6, Me.EmptySpaceItem11, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem5, Me.EmptySpaceItem7})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'Editors and buttons
        '
        Me.glkServices.Name = "glkServices"
        Me.glkServices.Properties.View = Me.GridView5
        Me.cmdConvertTo.Name = "cmdConvertTo"
        Me.cmdConvertTo.Text = "Convert To"
        Me.cmdDup.Name = "cmdDup"
        Me.cmdDup.Text = "Duplicate"
        Me.cmdMultipleItem.Name = "cmdMultipleItem"
        Me.cmdMultipleItem.Text = "Multiple Items"
        Me.glkItem.Name = "glkItem"
        Me.glkItem.Properties.View = Me.GridView10
        Me.txtStatus.Name = "txtStatus"
        Me.glkCurrency.Name = "glkCurrency"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.txtCustPo.Name = "txtCustPo"
        Me.MemoBilLTo.Name = "MemoBilLTo"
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
        Me.cmdEditColName.Text = "Edit Column Name"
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
        Me.cmdCustomerFilter.Text = "..."
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        Me.txtNetAmount.Name = "txtNetAmount"
        Me.cboAttentionTo.Name = "cboAttentionTo"
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Text = "Print"
        Me.glkCustomer.Name = "glkCustomer"
        Me.glkCustomer.Properties.View = Me.GridLookUpEdit1View
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.txtSearchQuoteNo.Name = "txtSearchQuoteNo"
        Me.cmdASearch.Name = "cmdASearch"
        Me.cmdASearch.Text = "Advanced Search"
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Text = "Search"
        Me.cboStatus.Name = "cboStatus"
        Me.glkSearchCustomer.Name = "glkSearchCustomer"
        Me.glkSearchCustomer.Properties.View = Me.GridView2
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Customize"
        Me.glkSONo.Name = "glkSONo"
        Me.glkSONo.Properties.View = Me.GridLookUpEdit2View
        Me.cmdMultipleServices.Name = "cmdMultipleServices"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.txtRevision.Name = "txtRevision"
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Text = "Radio Button 1"
        Me.cboItemCode.Name = "cboItemCode"
        Me.cboItemCode.Properties.View = Me.GridView6
        Me.cmdItemFilter.Name = "cmdItemFilter"
        Me.cmdItemFilter.Text = "Item Filter"
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Text = "Label Control 3"
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Text = "Add Item"
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Text = "Simple Button 2"
        Me.GridLookUpEdit1.Name = "GridLookUpEdit1"
        Me.GridLookUpEdit1.Properties.View = Me.GridView1
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Text = "Label Control 4"
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Text = "Simple Button 3"
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Text = "Simple Button 4"
        Me.cmdViewQuote.Name = "cmdViewQuote"
        Me.cmdViewQuote.Text = "View Quote"
        Me.RepositoryItemGridLookUpEdit1.View = Me.GridView4
        Me.cmdCopySO.Name = "cmdCopySO"
        Me.cmdCopySO.Text = "Copy SO"
        Me.RepositoryItemGridLookUpEdit3.View = Me.GridView9
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.ChkShipSameBill.Name = "ChkShipSameBill"
        Me.ChkShipSameBill.Text = "Ship to same as bill to"
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Text = "Label Control 1"
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Text = ""
        Me.txtLessDeposit.Name = "txtLessDeposit"
        Me.txtDeliveryCharges.Name = "txtDeliveryCharges"
        Me.MemoRemark.Name = "MemoRemark"
        Me.dtpReqDelivery.Name = "dtpReqDelivery"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView11
        Me.glkTaxScheme.Name = "glkTaxScheme"
        Me.glkTaxScheme.Properties.View = Me.GridView3
        Me.MemoReserveCol15.Name = "MemoReserveCol15"
        Me.txtTxnTaxAmount.Name = "txtTxnTaxAmount"
        Me.RepTaxScheme.View = Me.RepositoryItemGridLookUpEdit4View
        Me.glkPriceScheme.Name = "glkPriceScheme"
        Me.glkPriceScheme.Properties.View = Me.GridView12
        Me.cmdLoadSOExcel.Name = "cmdLoadSOExcel"
        Me.cmdLoadSOExcel.Text = "Import from Excel"
        Me.txtTxnNo.Properties.ReadOnly = True
        Me.txtStatus.Properties.ReadOnly = True
        Me.txtNetAmount.Properties.ReadOnly = True
        Me.txtTxnTaxAmount.Properties.ReadOnly = True
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Sales Order No", "Quotation No"})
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
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcIdx, Me.gcItem, Me.gcItemDesc, Me.gcMoreDesc, Me.gcQty, Me.gcItemUOM, Me.gcItemPrice, Me.gcDiscount, Me.gcTaxScheme, Me.gctaxAmount, Me.gcLineTotal, Me.gcLocalLineTotal, Me.gcDeliveryQty, Me.gcFromCurr, Me.gcToCurr, Me.gcRatio, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcDelete})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        Me.gcIdx.Caption = "No"
        Me.gcIdx.FieldName = "ItemNo"
        Me.gcIdx.Name = "gcIdx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 0
        Me.gcItem.Caption = "Item"
        Me.gcItem.FieldName = "ItemCode"
        Me.gcItem.Name = "gcItem"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 1
        Me.gcItemDesc.Caption = "Description"
        Me.gcItemDesc.FieldName = "Description"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 2
        Me.gcMoreDesc.Caption = "More Description"
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcMoreDesc.FieldName = "htmlRemarks"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 3
        Me.gcQty.Caption = "Qty"
        Me.gcQty.FieldName = "FromQty"
        Me.gcQty.Name = "gcQty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 4
        Me.gcItemUOM.Caption = "UOM"
        Me.gcItemUOM.ColumnEdit = Me.RepUOM
        Me.gcItemUOM.FieldName = "BaseUOM"
        Me.gcItemUOM.Name = "gcItemUOM"
        Me.gcItemUOM.Visible = True
        Me.gcItemUOM.VisibleIndex = 5
        Me.gcItemPrice.Caption = "Unit Price"
        Me.gcItemPrice.ColumnEdit = Me.RepTextEdit
        Me.gcItemPrice.FieldName = "BaseAveUnitPrice"
        Me.gcItemPrice.Name = "gcItemPrice"
        Me.gcItemPrice.Visible = True
        Me.gcItemPrice.VisibleIndex = 6
        Me.gcDiscount.Caption = "Discount"
        Me.gcDiscount.FieldName = "DiscAmt"
        Me.gcDiscount.Name = "gcDiscount"
        Me.gcDiscount.Visible = True
        Me.gcDiscount.VisibleIndex = 7
        Me.gcTaxScheme.Caption = "Tax Scheme"
        Me.gcTaxScheme.ColumnEdit = Me.RepTaxScheme
        Me.gcTaxScheme.FieldName = "DefaultTaxCode"
        Me.gcTaxScheme.Name = "gcTaxScheme"
        Me.gcTaxScheme.Visible = True
        Me.gcTaxScheme.VisibleIndex = 8
        Me.gctaxAmount.Caption = "Tax Amount"
        Me.gctaxAmount.FieldName = "TaxAftDiscAmt"
        Me.gctaxAmount.Name = "gctaxAmount"
        Me.gctaxAmount.Visible = True
        Me.gctaxAmount.VisibleIndex = 9
        Me.gcLineTotal.Caption = "Line Total"
        Me.gcLineTotal.FieldName = "LineTotIncTax"
        Me.gcLineTotal.Name = "gcLineTotal"
        Me.gcLineTotal.Visible = True
        Me.gcLineTotal.VisibleIndex = 10
        Me.gcLocalLineTotal.Caption = "Local Line Total"
        Me.gcLocalLineTotal.FieldName = "LineTotExTax"
        Me.gcLocalLineTotal.Name = "gcLocalLineTotal"
        Me.gcLocalLineTotal.Visible = True
        Me.gcLocalLineTotal.VisibleIndex = 11
        Me.gcDeliveryQty.Caption = "Balance Qty"
        Me.gcDeliveryQty.FieldName = "BalanceQty"
        Me.gcDeliveryQty.Name = "gcDeliveryQty"
        Me.gcDeliveryQty.Visible = True
        Me.gcDeliveryQty.VisibleIndex = 12
        Me.gcFromCurr.Caption = "From Currency"
        Me.gcFromCurr.FieldName = "FromCurr"
        Me.gcFromCurr.Name = "gcFromCurr"
        Me.gcFromCurr.Visible = True
        Me.gcFromCurr.VisibleIndex = 13
        Me.gcToCurr.Caption = "To Currency"
        Me.gcToCurr.FieldName = "ToCurr"
        Me.gcToCurr.Name = "gcToCurr"
        Me.gcToCurr.Visible = True
        Me.gcToCurr.VisibleIndex = 14
        Me.gcRatio.Caption = "Rate"
        Me.gcRatio.FieldName = "Ratio"
        Me.gcRatio.Name = "gcRatio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 15
        Me.gcReserveCol1.Caption = "Reserve Col 1"
        Me.gcReserveCol1.FieldName = "UDF1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 16
        Me.gcReserveCol2.Caption = "Reserve Col 2"
        Me.gcReserveCol2.FieldName = "UDF2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 17
        Me.gcReserveCol3.Caption = "Reserve Col 3"
        Me.gcReserveCol3.FieldName = "UDF3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 18
        Me.gcReserveCol4.Caption = "Reserve Col 4"
        Me.gcReserveCol4.FieldName = "UDF4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 19
        Me.gcReserveCol5.Caption = "Reserve Col 5"
        Me.gcReserveCol5.FieldName = "UDF5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 20
        Me.gcDelete.Caption = ""
        Me.gcDelete.ColumnEdit = Me.RepcmdDelete
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Name = "gcDelete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 21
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
        Me.gcTxnNo.Caption = "SO No"
        Me.gcTxnNo.FieldName = "strTxnNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcSoNo.Caption = "Quotation No"
        Me.gcSoNo.FieldName = "RefTxn"
        Me.gcSoNo.Name = "gcSoNo"
        Me.gcSoNo.Visible = True
        Me.gcSoNo.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "strStatus"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Date"
        Me.gcTxnDateTime.FieldName = "TxnDate"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev"
        Me.gcRevTxnNo.FieldName = "intRevTxnNo"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsView.ShowGroupPanel = False
        Me.GridView10.Name = "GridView10"
        Me.GridView10.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridLookUpEdit2View.Name = "GridLookUpEdit2View"
        Me.GridLookUpEdit2View.OptionsView.ShowGroupPanel = False
        Me.GridView7.Name = "GridView7"
        Me.GridView7.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.GridView6.Name = "GridView6"
        Me.GridView6.OptionsView.ShowGroupPanel = False
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsView.ShowGroupPanel = False
        Me.GridView9.Name = "GridView9"
        Me.GridView9.OptionsView.ShowGroupPanel = False
        Me.GridView11.Name = "GridView11"
        Me.GridView11.OptionsView.ShowGroupPanel = False
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit4View.Name = "RepositoryItemGridLookUpEdit4View"
        Me.RepositoryItemGridLookUpEdit4View.OptionsView.ShowGroupPanel = False
        Me.GridView12.Name = "GridView12"
        Me.GridView12.OptionsView.ShowGroupPanel = False
        '
        'Handlers the pieces name for these events
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmNewSalesOrder_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmNewSalesOrder_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.XtraFrmNewSalesOrder_FormClosed
        '
        'XtraFrmNewSalesOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmNewSalesOrder"
        Me.Text = "Sales Order"
    End Sub
End Class

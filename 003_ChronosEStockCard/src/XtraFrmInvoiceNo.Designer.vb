Partial Class XtraFrmInvoiceNo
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
    Friend WithEvents txtLessDeposit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDeliveryCharges As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents dtpInvoiceDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdConvertTo As DevExpress.XtraEditors.SimpleButton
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
    Friend WithEvents txtNetAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl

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
        Me.txtLessDeposit = New DevExpress.XtraEditors.TextEdit
        Me.txtDeliveryCharges = New DevExpress.XtraEditors.TextEdit
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.dtpInvoiceDate = New DevExpress.XtraEditors.DateEdit
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton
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
        Me.txtNetAmount = New DevExpress.XtraEditors.TextEdit
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.glkCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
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
        Me.lycItemEditColumnName = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.txtSearchSoNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkInvoiceNo = New DevExpress.XtraEditors.GridLookUpEdit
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
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lycItemHyperLinkAddInfo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.lycItemGridTxnList = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemSalesPerson = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcfromCurrency = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcToCurrency = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTaxScheme = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTaxAmount = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcreservecol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gxIdx = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txtReceiveAmount = New DevExpress.XtraEditors.TextEdit
        Me.lycItemReceiveAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtTxnTaxAmount = New DevExpress.XtraEditors.TextEdit
        Me.lycItemTxnTaxAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepTaxScheme = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.glkTaxScheme = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycTaxScheme = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.DockPanelLeft.Text = "Sales Invoice List"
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
        'lycMain
        '
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.ChkShipSameBill)
        Me.lycMain.Controls.Add(Me.LabelControl4)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.txtLessDeposit)
        Me.lycMain.Controls.Add(Me.txtDeliveryCharges)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.dtpInvoiceDate)
        Me.lycMain.Controls.Add(Me.cmdConvertTo)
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
        Me.lycMain.Controls.Add(Me.txtNetAmount)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.glkCustomer)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.MemoReserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.txtReceiveAmount)
        Me.lycMain.Controls.Add(Me.txtTxnTaxAmount)
        Me.lycMain.Controls.Add(Me.glkTaxScheme)
        Me.lycMain.Controls.Add(Me.cmdEditDoc)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem28.Control = Me.txtFaxNo
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem28.Text = "Fax No"
        Me.LayoutControlItem24.Control = Me.ChkShipSameBill
        Me.LayoutControlItem24.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem24.TextVisible = False
        Me.LayoutControlItem4.Control = Me.LabelControl4
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem13.Control = Me.lblLine
        Me.LayoutControlItem13.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem13.TextVisible = False
        Me.LayoutControlItem42.Control = Me.txtLessDeposit
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem42.Text = "Less Deposit"
        Me.LayoutControlItem12.Control = Me.txtDeliveryCharges
        Me.LayoutControlItem12.Location = New System.Drawing.Point(380, 48)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem12.Text = "Delivery Charges"
        Me.LayoutControlItem7.Control = Me.MemoRemark
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem7.Text = "Remark"
        Me.LayoutControlItem14.Control = Me.dtpInvoiceDate
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Invoice Date"
        Me.LayoutControlItem27.Control = Me.cmdConvertTo
        Me.LayoutControlItem27.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem27.TextVisible = False
        Me.LayoutControlItem31.Control = Me.dtTxnDate
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem31.Text = "Txn Date"
        Me.lycItemSearchStatus.Control = Me.txtStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(380, 156)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.LayoutControlItem32.Control = Me.txtTxnNo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Txn No"
        Me.LayoutControlItem34.Control = Me.glkCurrency
        Me.LayoutControlItem34.Location = New System.Drawing.Point(380, 180)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem34.Text = "Currency"
        Me.LayoutControlItem8.Control = Me.txtSoNo
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem8.Text = "So No"
        Me.LayoutControlItem26.Control = Me.txtCustPo
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 204)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Cust Po"
        Me.LayoutControlItem36.Control = Me.MemoBillTo
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 228)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem36.Text = "Bill To"
        Me.LayoutControlItem29.Control = Me.txtCustTelNo
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Cust Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 288)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlItem6.Control = Me.spnReserveCol12
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem6.Text = "Reserve Col12"
        Me.LayoutControlItem19.Control = Me.spnReserveCol11
        Me.LayoutControlItem19.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem19.Text = "Reserve Col11"
        Me.LayoutControlItem23.Control = Me.dtpReserveCol10
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.Text = "Reserve Col10"
        Me.LayoutControlItem25.Control = Me.txtReserveCol8
        Me.LayoutControlItem25.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem25.Text = "Reserve Col8"
        Me.LayoutControlItem41.Control = Me.txtReserveCol7
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem41.Text = "Reserve Col7"
        Me.LayoutControlItem9.Control = Me.txtReserveCol6
        Me.LayoutControlItem9.Location = New System.Drawing.Point(380, 360)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem9.Text = "Reserve Col6"
        Me.LayoutControlItem40.Control = Me.txtReserveCol5
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem40.Text = "Reserve Col5"
        Me.LayoutControlItem5.Control = Me.cmdEditColName
        Me.LayoutControlItem5.Location = New System.Drawing.Point(380, 384)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem5.TextVisible = False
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
        Me.LayoutControlItem21.Control = Me.cmdConfirm
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 456)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem21.TextVisible = False
        Me.LayoutControlItem10.Control = Me.cmdVoid
        Me.LayoutControlItem10.Location = New System.Drawing.Point(380, 456)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlItem1.Control = Me.cmdSave
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 480)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem1.TextVisible = False
        Me.LayoutControlItem15.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem15.Location = New System.Drawing.Point(380, 480)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem15.TextVisible = False
        Me.LayoutControlItem16.Control = Me.cmdClose
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 504)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlItem17.Control = Me.cmdShowCustForm
        Me.LayoutControlItem17.Location = New System.Drawing.Point(380, 504)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem17.TextVisible = False
        Me.lycNetAmount.Control = Me.txtNetAmount
        Me.lycNetAmount.Location = New System.Drawing.Point(0, 528)
        Me.lycNetAmount.Name = "lycNetAmount"
        Me.lycNetAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycNetAmount.Text = "Net Amount"
        Dim lyItemcboAttentionTo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcboAttentionTo.Control = Me.cboAttentionTo
        lyItemcboAttentionTo.Location = New System.Drawing.Point(380, 528)
        lyItemcboAttentionTo.Name = "lyItemcboAttentionTo"
        lyItemcboAttentionTo.Size = New System.Drawing.Size(380, 24)
        lyItemcboAttentionTo.Text = "Attention To"
        Dim lyItemcmdPrint As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdPrint.Control = Me.cmdPrint
        lyItemcmdPrint.Location = New System.Drawing.Point(0, 552)
        lyItemcmdPrint.Name = "lyItemcmdPrint"
        lyItemcmdPrint.Size = New System.Drawing.Size(380, 26)
        lyItemcmdPrint.TextVisible = False
        Dim lyItemglkCustomer As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkCustomer.Control = Me.glkCustomer
        lyItemglkCustomer.Location = New System.Drawing.Point(380, 552)
        lyItemglkCustomer.Name = "lyItemglkCustomer"
        lyItemglkCustomer.Size = New System.Drawing.Size(380, 24)
        lyItemglkCustomer.Text = "Customer"
        Dim lyItemgc As New DevExpress.XtraLayout.LayoutControlItem
        lyItemgc.Control = Me.gc
        lyItemgc.Location = New System.Drawing.Point(0, 576)
        lyItemgc.Name = "lyItemgc"
        lyItemgc.Size = New System.Drawing.Size(760, 300)
        lyItemgc.TextVisible = False
        Dim lyItemcmdClear As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdClear.Control = Me.cmdClear
        lyItemcmdClear.Location = New System.Drawing.Point(0, 876)
        lyItemcmdClear.Name = "lyItemcmdClear"
        lyItemcmdClear.Size = New System.Drawing.Size(380, 26)
        lyItemcmdClear.TextVisible = False
        Dim lyItemtxtRevision As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtRevision.Control = Me.txtRevision
        lyItemtxtRevision.Location = New System.Drawing.Point(380, 876)
        lyItemtxtRevision.Name = "lyItemtxtRevision"
        lyItemtxtRevision.Size = New System.Drawing.Size(380, 24)
        lyItemtxtRevision.Text = "Revision"
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(0, 900)
        Me.lycItemHyperLinkAttachment.Name = "lycItemHyperLinkAttachment"
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 24)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Dim lyItemHyperLinkAddMoreInfo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemHyperLinkAddMoreInfo.Control = Me.HyperLinkAddMoreInfo
        lyItemHyperLinkAddMoreInfo.Location = New System.Drawing.Point(380, 900)
        lyItemHyperLinkAddMoreInfo.Name = "lyItemHyperLinkAddMoreInfo"
        lyItemHyperLinkAddMoreInfo.Size = New System.Drawing.Size(380, 24)
        lyItemHyperLinkAddMoreInfo.TextVisible = False
        Dim lyItemglkSalesInCharge As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkSalesInCharge.Control = Me.glkSalesInCharge
        lyItemglkSalesInCharge.Location = New System.Drawing.Point(0, 924)
        lyItemglkSalesInCharge.Name = "lyItemglkSalesInCharge"
        lyItemglkSalesInCharge.Size = New System.Drawing.Size(380, 24)
        lyItemglkSalesInCharge.Text = "Sales In Charge"
        Dim lyItemdtpReserveCol9 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemdtpReserveCol9.Control = Me.dtpReserveCol9
        lyItemdtpReserveCol9.Location = New System.Drawing.Point(380, 924)
        lyItemdtpReserveCol9.Name = "lyItemdtpReserveCol9"
        lyItemdtpReserveCol9.Size = New System.Drawing.Size(380, 24)
        lyItemdtpReserveCol9.Text = "Reserve Col9"
        Dim lyItemMemoReserveCol15 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemMemoReserveCol15.Control = Me.MemoReserveCol15
        lyItemMemoReserveCol15.Location = New System.Drawing.Point(0, 948)
        lyItemMemoReserveCol15.Name = "lyItemMemoReserveCol15"
        lyItemMemoReserveCol15.Size = New System.Drawing.Size(760, 60)
        lyItemMemoReserveCol15.Text = "Reserve Col15"
        Dim lyItemspnReserveCol14 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol14.Control = Me.spnReserveCol14
        lyItemspnReserveCol14.Location = New System.Drawing.Point(0, 1008)
        lyItemspnReserveCol14.Name = "lyItemspnReserveCol14"
        lyItemspnReserveCol14.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol14.Text = "Reserve Col14"
        Dim lyItemspnReserveCol13 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol13.Control = Me.spnReserveCol13
        lyItemspnReserveCol13.Location = New System.Drawing.Point(380, 1008)
        lyItemspnReserveCol13.Name = "lyItemspnReserveCol13"
        lyItemspnReserveCol13.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol13.Text = "Reserve Col13"
        Me.lycItemReceiveAmount.Control = Me.txtReceiveAmount
        Me.lycItemReceiveAmount.Location = New System.Drawing.Point(0, 1032)
        Me.lycItemReceiveAmount.Name = "lycItemReceiveAmount"
        Me.lycItemReceiveAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycItemReceiveAmount.Text = "Receive Amount"
        Me.lycItemTxnTaxAmount.Control = Me.txtTxnTaxAmount
        Me.lycItemTxnTaxAmount.Location = New System.Drawing.Point(380, 1032)
        Me.lycItemTxnTaxAmount.Name = "lycItemTxnTaxAmount"
        Me.lycItemTxnTaxAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycItemTxnTaxAmount.Text = "Txn Tax Amount"
        Me.lycTaxScheme.Control = Me.glkTaxScheme
        Me.lycTaxScheme.Location = New System.Drawing.Point(0, 1056)
        Me.lycTaxScheme.Name = "lycTaxScheme"
        Me.lycTaxScheme.Size = New System.Drawing.Size(380, 24)
        Me.lycTaxScheme.Text = "Tax Scheme"
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(380, 1056)
        Me.lycEditDoc.Name = "lycEditDoc"
        Me.lycEditDoc.Size = New System.Drawing.Size(380, 26)
        Me.lycEditDoc.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem28, Me.LayoutControlItem24, Me.LayoutControlItem4, Me.LayoutControlItem13, Me.LayoutControlItem42, Me.LayoutControlItem12, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.LayoutControlItem31, Me.lycItemSearchStatus, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.LayoutControlItem8, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.LycPaymentTerm, Me.LayoutControlItem6, Me.LayoutControlItem19, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem41, Me.LayoutControlItem9, Me.LayoutControlItem40, Me.LayoutControlItem5, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem2, Me.LayoutControlItem21, Me.LayoutControlItem10, Me.LayoutControlItem1, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.lycNetAmount, lyItemcboAttentionTo, lyItemcmdPrint, lyItemglkCustomer, lyItemgc, lyItemcmdClear, lyItemtxtRevision, Me.lycItemHyperLinkAttachment, lyItemHyperLinkAddMoreInfo, lyItemglkSalesInCharge, lyItemdtpReserveCol9, lyItemMemoReserveCol15, lyItemspnReserveCol14, lyItemspnReserveCol13, Me.lycItemReceiveAmount, Me.lycItemTxnTaxAmount, Me.lycTaxScheme, Me.lycEditDoc})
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
        Me.lycSearch.Controls.Add(Me.glkInvoiceNo)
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
        Dim lyItemglkInvoiceNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkInvoiceNo.Control = Me.glkInvoiceNo
        lyItemglkInvoiceNo.Location = New System.Drawing.Point(380, 48)
        lyItemglkInvoiceNo.Name = "lyItemglkInvoiceNo"
        lyItemglkInvoiceNo.Size = New System.Drawing.Size(380, 24)
        lyItemglkInvoiceNo.Text = "Invoice No"
        Dim lyItemcmbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmbSearchBy.Control = Me.cmbSearchBy
        lyItemcmbSearchBy.Location = New System.Drawing.Point(0, 72)
        lyItemcmbSearchBy.Name = "lyItemcmbSearchBy"
        lyItemcmbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcmbSearchBy.Text = "Search By"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemSearchSO, Me.lycItemBtnASearch, Me.lycitemSearchCust, lyItemcboStatus, lyItemglkSearchCustomer, lyItemglkInvoiceNo, lyItemcmbSearchBy})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lycListing
        '
        Me.lycListing.Controls.Add(Me.gcTxnList)
        Me.lycListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycListing.Name = "lycListing"
        Me.lycListing.Root = Me.LayoutControlGroup7
        Me.lycItemGridTxnList.Control = Me.gcTxnList
        Me.lycItemGridTxnList.Location = New System.Drawing.Point(0, 0)
        Me.lycItemGridTxnList.Name = "lycItemGridTxnList"
        Me.lycItemGridTxnList.Size = New System.Drawing.Size(760, 300)
        Me.lycItemGridTxnList.TextVisible = False
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemGridTxnList})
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
        Me.txtLessDeposit.Name = "txtLessDeposit"
        Me.txtDeliveryCharges.Name = "txtDeliveryCharges"
        Me.MemoRemark.Name = "MemoRemark"
        Me.dtpInvoiceDate.Name = "dtpInvoiceDate"
        Me.cmdConvertTo.Name = "cmdConvertTo"
        Me.cmdConvertTo.Text = "Convert To"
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
        Me.txtNetAmount.Name = "txtNetAmount"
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
        Me.glkInvoiceNo.Name = "glkInvoiceNo"
        Me.glkInvoiceNo.Properties.View = Me.GridView2
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.txtRevision.Name = "txtRevision"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView6
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.MemoReserveCol15.Name = "MemoReserveCol15"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.txtReceiveAmount.Name = "txtReceiveAmount"
        Me.txtTxnTaxAmount.Name = "txtTxnTaxAmount"
        Me.RepTaxScheme.View = Me.GridView3
        Me.glkTaxScheme.Name = "glkTaxScheme"
        Me.glkTaxScheme.Properties.View = Me.GridView1
        Me.cmdEditDoc.Name = "cmdEditDoc"
        Me.cmdEditDoc.Text = "Edit Doc"
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Delivery Order No", "Picking List No", "Sales Order No", "Invoice No"})
        '
        'gc
        '
        Me.gc.Name = "gc"
        Me.gc.MainView = Me.gv
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepcmdDelete, Me.RepUOM})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn18, Me.gcDelete, Me.gcItem, Me.gcItemDesc, Me.gcItemUOM, Me.gcQty, Me.gcItemPrice, Me.gcDiscount, Me.gcLineTotal, Me.gcfromCurrency, Me.gcToCurrency, Me.gcRatio, Me.gcLocalLineTotal, Me.gcTaxScheme, Me.gcTaxAmount, Me.gcreservecol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gxIdx, Me.gcMoreDesc})
        Me.gv.Name = "gv"
        Me.GridColumn18.Caption = "18"
        Me.GridColumn18.FieldName = "18"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 0
        Me.gcDelete.Caption = "Delete"
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Name = "gcDelete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 1
        Me.gcItem.Caption = "Item"
        Me.gcItem.FieldName = "ItemCode"
        Me.gcItem.Name = "gcItem"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 2
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.FieldName = "ItemDesc"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 3
        Me.gcItemUOM.Caption = "Item UOM"
        Me.gcItemUOM.FieldName = "UOM"
        Me.gcItemUOM.Name = "gcItemUOM"
        Me.gcItemUOM.Visible = True
        Me.gcItemUOM.VisibleIndex = 4
        Me.gcQty.Caption = "Qty"
        Me.gcQty.FieldName = "Qty"
        Me.gcQty.Name = "gcQty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 5
        Me.gcItemPrice.Caption = "Item Price"
        Me.gcItemPrice.FieldName = "ItemPrice"
        Me.gcItemPrice.Name = "gcItemPrice"
        Me.gcItemPrice.Visible = True
        Me.gcItemPrice.VisibleIndex = 6
        Me.gcDiscount.Caption = "Discount"
        Me.gcDiscount.FieldName = "Discount"
        Me.gcDiscount.Name = "gcDiscount"
        Me.gcDiscount.Visible = True
        Me.gcDiscount.VisibleIndex = 7
        Me.gcLineTotal.Caption = "Line Total"
        Me.gcLineTotal.FieldName = "LineTotal"
        Me.gcLineTotal.Name = "gcLineTotal"
        Me.gcLineTotal.Visible = True
        Me.gcLineTotal.VisibleIndex = 8
        Me.gcfromCurrency.Caption = "From Currency"
        Me.gcfromCurrency.FieldName = "fromCurrency"
        Me.gcfromCurrency.Name = "gcfromCurrency"
        Me.gcfromCurrency.Visible = True
        Me.gcfromCurrency.VisibleIndex = 9
        Me.gcToCurrency.Caption = "To Currency"
        Me.gcToCurrency.FieldName = "ToCurrency"
        Me.gcToCurrency.Name = "gcToCurrency"
        Me.gcToCurrency.Visible = True
        Me.gcToCurrency.VisibleIndex = 10
        Me.gcRatio.Caption = "Ratio"
        Me.gcRatio.FieldName = "Ratio"
        Me.gcRatio.Name = "gcRatio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 11
        Me.gcLocalLineTotal.Caption = "Local Line Total"
        Me.gcLocalLineTotal.FieldName = "LocalLineTotal"
        Me.gcLocalLineTotal.Name = "gcLocalLineTotal"
        Me.gcLocalLineTotal.Visible = True
        Me.gcLocalLineTotal.VisibleIndex = 12
        Me.gcTaxScheme.Caption = "Tax Scheme"
        Me.gcTaxScheme.FieldName = "TaxScheme"
        Me.gcTaxScheme.Name = "gcTaxScheme"
        Me.gcTaxScheme.Visible = True
        Me.gcTaxScheme.VisibleIndex = 13
        Me.gcTaxAmount.Caption = "Tax Amount"
        Me.gcTaxAmount.FieldName = "TaxAmount"
        Me.gcTaxAmount.Name = "gcTaxAmount"
        Me.gcTaxAmount.Visible = True
        Me.gcTaxAmount.VisibleIndex = 14
        Me.gcreservecol1.Caption = "Reservecol1"
        Me.gcreservecol1.FieldName = "reservecol1"
        Me.gcreservecol1.Name = "gcreservecol1"
        Me.gcreservecol1.Visible = True
        Me.gcreservecol1.VisibleIndex = 15
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 16
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 17
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 18
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 19
        Me.gxIdx.Caption = "Gx Idx"
        Me.gxIdx.FieldName = "gxIdx"
        Me.gxIdx.Name = "gxIdx"
        Me.gxIdx.Visible = True
        Me.gxIdx.VisibleIndex = 20
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 21
        '
        'gcTxnList
        '
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2, Me.RepTaxScheme, Me.RepMoreDesc})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.FieldName = "RevisionNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.FieldName = "CreatedBy"
        Me.gcTSONO.Name = "gcTSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "ModifiedBy"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.FieldName = "CreatedDate"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.FieldName = "ModifiedDate"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        '
        'XtraFrmInvoiceNo
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmTxnNo_Load
        AddHandler Me.FormClosing, AddressOf Me.InvoiceNo_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.InvoiceNo_FormClosed
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmInvoiceNo"
        Me.Text = "Sales Invoice"
    End Sub
End Class

Partial Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents DockPanelLeft As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFaxNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ChkShipSameBill As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblLine As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MemoRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents cmdConvertTo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAutoPack As DevExpress.XtraEditors.SimpleButton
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
    Friend WithEvents glkPaymentTerm As DevExpress.XtraEditors.LookUpEdit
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
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCustomerFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cboAttentionTo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents glkCustomer As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcStxnNo As DevExpress.XtraGrid.Columns.GridColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelLeft = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAutoPack = New DevExpress.XtraEditors.SimpleButton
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
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit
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
        Me.gcStxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcItemCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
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
        Me.lycClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrint = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConfirm = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycAutoPack = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConvertTo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcPackageNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDimension = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcWeight = New DevExpress.XtraGrid.Columns.GridColumn
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.txtSearchSoNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkPackListNo = New DevExpress.XtraEditors.GridLookUpEdit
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
        Me.lycSearchBy = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lycItemAddMoreInfo = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lycItemAddAttachment = New DevExpress.XtraLayout.LayoutControlItem
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycItemSalesRep = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.lycItemDateTime2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.memoreserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcTxnType = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.glkPriority = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkPackBy = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcDel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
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
        Me.DockPanelLeft.Text = "Packing List"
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
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.cmdConvertTo)
        Me.lycMain.Controls.Add(Me.cmdAutoPack)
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
        Me.lycMain.Controls.Add(Me.glkPaymentTerm)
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
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdCustomerFilter)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.cboAttentionTo)
        Me.lycMain.Controls.Add(Me.cmdPrint)
        Me.lycMain.Controls.Add(Me.glkCustomer)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.memoreserveCol15)
        Me.lycMain.Controls.Add(Me.glkPriority)
        Me.lycMain.Controls.Add(Me.glkPackBy)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem19.Control = Me.txtFaxNo
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem19.Text = "Fax No"
        Me.LayoutControlItem4.Control = Me.ChkShipSameBill
        Me.LayoutControlItem4.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem7.Control = Me.LabelControl4
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlItem14.Control = Me.lblLine
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 24)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.TextVisible = False
        Me.LayoutControlItem27.Control = Me.MemoRemark
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem27.Text = "Remark"
        Me.lycConvertTo.Control = Me.cmdConvertTo
        Me.lycConvertTo.Location = New System.Drawing.Point(0, 108)
        Me.lycConvertTo.Name = "lycConvertTo"
        Me.lycConvertTo.Size = New System.Drawing.Size(380, 26)
        Me.lycConvertTo.TextVisible = False
        Me.lycAutoPack.Control = Me.cmdAutoPack
        Me.lycAutoPack.Location = New System.Drawing.Point(380, 108)
        Me.lycAutoPack.Name = "lycAutoPack"
        Me.lycAutoPack.Size = New System.Drawing.Size(380, 26)
        Me.lycAutoPack.TextVisible = False
        Me.LayoutControlItem31.Control = Me.cmdMultipleItem
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem31.TextVisible = False
        Me.LayoutControlItem32.Control = Me.glkItem
        Me.LayoutControlItem32.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Item"
        Me.LayoutControlItem34.Control = Me.dtTxnDate
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem34.Text = "Txn Date"
        Me.lycItemSearchStatus.Control = Me.txtStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(380, 156)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.LayoutControlItem8.Control = Me.txtTxnNo
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem8.Text = "Txn No"
        Me.LayoutControlItem26.Control = Me.glkCurrency
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 180)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Currency"
        Me.LayoutControlItem36.Control = Me.txtSoNo
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.Text = "So No"
        Me.LayoutControlItem29.Control = Me.txtCustPo
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 204)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Cust Po"
        Me.LayoutControlItem38.Control = Me.MemoBillto
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 228)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem38.Text = "Billto"
        Me.LayoutControlItem6.Control = Me.txtCustTelNo
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem6.Text = "Cust Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 288)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlItem23.Control = Me.spnReserveCol12
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.Text = "Reserve Col12"
        Me.LayoutControlItem37.Control = Me.spnReserveCol11
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem37.Text = "Reserve Col11"
        Me.LayoutControlItem43.Control = Me.dtpReserveCol9
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Reserve Col9"
        Me.LayoutControlItem44.Control = Me.txtReserveCol8
        Me.LayoutControlItem44.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem44.Text = "Reserve Col8"
        Me.LayoutControlItem45.Control = Me.txtReserveCol7
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem45.Text = "Reserve Col7"
        Me.LayoutControlItem3.Control = Me.txtReserveCol6
        Me.LayoutControlItem3.Location = New System.Drawing.Point(380, 360)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem3.Text = "Reserve Col6"
        Me.LayoutControlItem10.Control = Me.txtReserveCol5
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Reserve Col5"
        Me.LayoutControlItem2.Control = Me.cmdEditColName
        Me.LayoutControlItem2.Location = New System.Drawing.Point(380, 384)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlItem1.Control = Me.txtReserveCol4
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 408)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem1.Text = "Reserve Col4"
        Me.LayoutControlItem11.Control = Me.txtReserveCol3
        Me.LayoutControlItem11.Location = New System.Drawing.Point(380, 408)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem11.Text = "Reserve Col3"
        Me.LayoutControlItem15.Control = Me.txtReserveCol2
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 432)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem15.Text = "Reserve Col2"
        Dim lyItemtxtReserveCol1 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol1.Control = Me.txtReserveCol1
        lyItemtxtReserveCol1.Location = New System.Drawing.Point(380, 432)
        lyItemtxtReserveCol1.Name = "lyItemtxtReserveCol1"
        lyItemtxtReserveCol1.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol1.Text = "Reserve Col1"
        Me.lycConfirm.Control = Me.cmdConfirm
        Me.lycConfirm.Location = New System.Drawing.Point(0, 456)
        Me.lycConfirm.Name = "lycConfirm"
        Me.lycConfirm.Size = New System.Drawing.Size(380, 26)
        Me.lycConfirm.TextVisible = False
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.Location = New System.Drawing.Point(380, 456)
        Me.lycVoid.Name = "lycVoid"
        Me.lycVoid.Size = New System.Drawing.Size(380, 26)
        Me.lycVoid.TextVisible = False
        Me.lycSave.Control = Me.cmdSave
        Me.lycSave.Location = New System.Drawing.Point(0, 480)
        Me.lycSave.Name = "lycSave"
        Me.lycSave.Size = New System.Drawing.Size(380, 26)
        Me.lycSave.TextVisible = False
        Dim lyItemcmdCustomerFilter As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdCustomerFilter.Control = Me.cmdCustomerFilter
        lyItemcmdCustomerFilter.Location = New System.Drawing.Point(380, 480)
        lyItemcmdCustomerFilter.Name = "lyItemcmdCustomerFilter"
        lyItemcmdCustomerFilter.Size = New System.Drawing.Size(380, 26)
        lyItemcmdCustomerFilter.TextVisible = False
        Me.lycClose.Control = Me.cmdClose
        Me.lycClose.Location = New System.Drawing.Point(0, 504)
        Me.lycClose.Name = "lycClose"
        Me.lycClose.Size = New System.Drawing.Size(380, 26)
        Me.lycClose.TextVisible = False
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
        Me.lycPrint.Control = Me.cmdPrint
        Me.lycPrint.Location = New System.Drawing.Point(380, 528)
        Me.lycPrint.Name = "lycPrint"
        Me.lycPrint.Size = New System.Drawing.Size(380, 26)
        Me.lycPrint.TextVisible = False
        Dim lyItemglkCustomer As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkCustomer.Control = Me.glkCustomer
        lyItemglkCustomer.Location = New System.Drawing.Point(0, 552)
        lyItemglkCustomer.Name = "lyItemglkCustomer"
        lyItemglkCustomer.Size = New System.Drawing.Size(380, 24)
        lyItemglkCustomer.Text = "Customer"
        Dim lyItemgc As New DevExpress.XtraLayout.LayoutControlItem
        lyItemgc.Control = Me.gc
        lyItemgc.Location = New System.Drawing.Point(0, 576)
        lyItemgc.Name = "lyItemgc"
        lyItemgc.Size = New System.Drawing.Size(760, 300)
        lyItemgc.TextVisible = False
        Me.lycClear.Control = Me.cmdClear
        Me.lycClear.Location = New System.Drawing.Point(0, 876)
        Me.lycClear.Name = "lycClear"
        Me.lycClear.Size = New System.Drawing.Size(380, 26)
        Me.lycClear.TextVisible = False
        Dim lyItemtxtRevision As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtRevision.Control = Me.txtRevision
        lyItemtxtRevision.Location = New System.Drawing.Point(380, 876)
        lyItemtxtRevision.Name = "lyItemtxtRevision"
        lyItemtxtRevision.Size = New System.Drawing.Size(380, 24)
        lyItemtxtRevision.Text = "Revision"
        Me.lycItemAddMoreInfo.Control = Me.HyperLinkAddMoreInfo
        Me.lycItemAddMoreInfo.Location = New System.Drawing.Point(0, 900)
        Me.lycItemAddMoreInfo.Name = "lycItemAddMoreInfo"
        Me.lycItemAddMoreInfo.Size = New System.Drawing.Size(380, 24)
        Me.lycItemAddMoreInfo.TextVisible = False
        Me.lycItemAddAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemAddAttachment.Location = New System.Drawing.Point(380, 900)
        Me.lycItemAddAttachment.Name = "lycItemAddAttachment"
        Me.lycItemAddAttachment.Size = New System.Drawing.Size(380, 24)
        Me.lycItemAddAttachment.TextVisible = False
        Dim lyItemglkSalesInCharge As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkSalesInCharge.Control = Me.glkSalesInCharge
        lyItemglkSalesInCharge.Location = New System.Drawing.Point(0, 924)
        lyItemglkSalesInCharge.Name = "lyItemglkSalesInCharge"
        lyItemglkSalesInCharge.Size = New System.Drawing.Size(380, 24)
        lyItemglkSalesInCharge.Text = "Sales In Charge"
        Dim lyItemdtpReserveCol10 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemdtpReserveCol10.Control = Me.dtpReserveCol10
        lyItemdtpReserveCol10.Location = New System.Drawing.Point(380, 924)
        lyItemdtpReserveCol10.Name = "lyItemdtpReserveCol10"
        lyItemdtpReserveCol10.Size = New System.Drawing.Size(380, 24)
        lyItemdtpReserveCol10.Text = "Reserve Col10"
        Dim lyItemspnReserveCol14 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol14.Control = Me.spnReserveCol14
        lyItemspnReserveCol14.Location = New System.Drawing.Point(0, 948)
        lyItemspnReserveCol14.Name = "lyItemspnReserveCol14"
        lyItemspnReserveCol14.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol14.Text = "Reserve Col14"
        Dim lyItemspnReserveCol13 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol13.Control = Me.spnReserveCol13
        lyItemspnReserveCol13.Location = New System.Drawing.Point(380, 948)
        lyItemspnReserveCol13.Name = "lyItemspnReserveCol13"
        lyItemspnReserveCol13.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol13.Text = "Reserve Col13"
        Dim lyItemmemoreserveCol15 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemmemoreserveCol15.Control = Me.memoreserveCol15
        lyItemmemoreserveCol15.Location = New System.Drawing.Point(0, 972)
        lyItemmemoreserveCol15.Name = "lyItemmemoreserveCol15"
        lyItemmemoreserveCol15.Size = New System.Drawing.Size(760, 60)
        lyItemmemoreserveCol15.Text = "Memoreserve Col15"
        Dim lyItemglkPriority As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkPriority.Control = Me.glkPriority
        lyItemglkPriority.Location = New System.Drawing.Point(0, 1032)
        lyItemglkPriority.Name = "lyItemglkPriority"
        lyItemglkPriority.Size = New System.Drawing.Size(380, 24)
        lyItemglkPriority.Text = "Priority"
        Dim lyItemglkPackBy As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkPackBy.Control = Me.glkPackBy
        lyItemglkPackBy.Location = New System.Drawing.Point(380, 1032)
        lyItemglkPackBy.Name = "lyItemglkPackBy"
        lyItemglkPackBy.Size = New System.Drawing.Size(380, 24)
        lyItemglkPackBy.Text = "Pack By"
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.lycConvertTo, Me.lycAutoPack, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.lycItemSearchStatus, Me.LayoutControlItem8, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.LayoutControlItem38, Me.LayoutControlItem6, Me.LycPaymentTerm, Me.LayoutControlItem23, Me.LayoutControlItem37, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.LayoutControlItem3, Me.LayoutControlItem10, Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem11, Me.LayoutControlItem15, lyItemtxtReserveCol1, Me.lycConfirm, Me.lycVoid, Me.lycSave, lyItemcmdCustomerFilter, Me.lycClose, lyItemcmdShowCustForm, lyItemcboAttentionTo, Me.lycPrint, lyItemglkCustomer, lyItemgc, Me.lycClear, lyItemtxtRevision, Me.lycItemAddMoreInfo, Me.lycItemAddAttachment, lyItemglkSalesInCharge, lyItemdtpReserveCol10, lyItemspnReserveCol14, lyItemspnReserveCol13, lyItemmemoreserveCol15, lyItemglkPriority, lyItemglkPackBy})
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
        Me.lycSearch.Controls.Add(Me.glkPackListNo)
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
        Dim lyItemglkPackListNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkPackListNo.Control = Me.glkPackListNo
        lyItemglkPackListNo.Location = New System.Drawing.Point(380, 48)
        lyItemglkPackListNo.Name = "lyItemglkPackListNo"
        lyItemglkPackListNo.Size = New System.Drawing.Size(380, 24)
        lyItemglkPackListNo.Text = "Pack List No"
        Me.lycSearchBy.Control = Me.cmbSearchBy
        Me.lycSearchBy.Location = New System.Drawing.Point(0, 72)
        Me.lycSearchBy.Name = "lycSearchBy"
        Me.lycSearchBy.Size = New System.Drawing.Size(380, 24)
        Me.lycSearchBy.Text = "Search By"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemSearchSO, Me.lycItemBtnASearch, Me.lycitemSearchCust, lyItemcboStatus, lyItemglkSearchCustomer, lyItemglkPackListNo, Me.lycSearchBy})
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
        Me.cmdConvertTo.Name = "cmdConvertTo"
        Me.cmdConvertTo.Text = "Convert To"
        Me.cmdAutoPack.Name = "cmdAutoPack"
        Me.cmdAutoPack.Text = "Auto Pack"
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
        Me.MemoBillto.Name = "MemoBillto"
        Me.txtCustTelNo.Name = "txtCustTelNo"
        Me.glkPaymentTerm.Name = "glkPaymentTerm"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.spnReserveCol11.Name = "spnReserveCol11"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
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
        Me.glkPackListNo.Name = "glkPackListNo"
        Me.glkPackListNo.Properties.View = Me.GridView2
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.txtRevision.Name = "txtRevision"
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView5
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.memoreserveCol15.Name = "memoreserveCol15"
        Me.glkPriority.Name = "glkPriority"
        Me.glkPriority.Properties.View = Me.GridView6
        Me.glkPackBy.Name = "glkPackBy"
        Me.glkPackBy.Properties.View = Me.GridView3
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Packing List No", "Picking List No", "Sales Order No"})
        '
        'gc
        '
        Me.gc.Name = "gc"
        Me.gc.MainView = Me.gv
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck, Me.RepcmdDelete, Me.RepDate, Me.RepUOM})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcStxnNo, Me.gcItemCode, Me.gcItemDesc, Me.gcUOM, Me.gcQty, Me.gcPackageNo, Me.gcDimension, Me.gcWeight, Me.gcTxnType, Me.gcIdx, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcDel, Me.gcMoreDesc})
        Me.gv.Name = "gv"
        Me.gcStxnNo.Caption = "Stxn No"
        Me.gcStxnNo.FieldName = "StxnNo"
        Me.gcStxnNo.Name = "gcStxnNo"
        Me.gcStxnNo.Visible = True
        Me.gcStxnNo.VisibleIndex = 0
        Me.gcItemCode.Caption = "Item Code"
        Me.gcItemCode.FieldName = "ItemCode"
        Me.gcItemCode.Name = "gcItemCode"
        Me.gcItemCode.Visible = True
        Me.gcItemCode.VisibleIndex = 1
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.FieldName = "ItemDesc"
        Me.gcItemDesc.Name = "gcItemDesc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 2
        Me.gcUOM.Caption = "UOM"
        Me.gcUOM.FieldName = "UOM"
        Me.gcUOM.Name = "gcUOM"
        Me.gcUOM.Visible = True
        Me.gcUOM.VisibleIndex = 3
        Me.gcQty.Caption = "Qty"
        Me.gcQty.FieldName = "Qty"
        Me.gcQty.Name = "gcQty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 4
        Me.gcPackageNo.Caption = "Package No"
        Me.gcPackageNo.FieldName = "PackageNo"
        Me.gcPackageNo.Name = "gcPackageNo"
        Me.gcPackageNo.Visible = True
        Me.gcPackageNo.VisibleIndex = 5
        Me.gcDimension.Caption = "Dimension"
        Me.gcDimension.FieldName = "Dimension"
        Me.gcDimension.Name = "gcDimension"
        Me.gcDimension.Visible = True
        Me.gcDimension.VisibleIndex = 6
        Me.gcWeight.Caption = "Weight"
        Me.gcWeight.FieldName = "Weight"
        Me.gcWeight.Name = "gcWeight"
        Me.gcWeight.Visible = True
        Me.gcWeight.VisibleIndex = 7
        Me.gcTxnType.Caption = "Txn Type"
        Me.gcTxnType.FieldName = "TxnType"
        Me.gcTxnType.Name = "gcTxnType"
        Me.gcTxnType.Visible = True
        Me.gcTxnType.VisibleIndex = 8
        Me.gcIdx.Caption = "Idx"
        Me.gcIdx.FieldName = "Idx"
        Me.gcIdx.Name = "gcIdx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 9
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 10
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 11
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 12
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 13
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 14
        Me.gcDel.Caption = "Del"
        Me.gcDel.FieldName = "Del"
        Me.gcDel.Name = "gcDel"
        Me.gcDel.Visible = True
        Me.gcDel.VisibleIndex = 15
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 16
        '
        'gcTxnList
        '
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2, Me.RepMoreDesc})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.GridColumn1, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.FieldName = "TXN_NO"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.GridColumn1.Caption = "1"
        Me.GridColumn1.FieldName = "CUSTOMER_ID"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "TXN_STATUS"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.FieldName = "TXN_DATE"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.FieldName = "SO_NO"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        '
        'XtraFrmPackList
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmPackList_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmPackList_FormClosing
        AddHandler Me.FormClosed, AddressOf Me.XtraFrmPackList_FormClosed
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmPackList"
        Me.Text = "Packing List"
    End Sub
End Class

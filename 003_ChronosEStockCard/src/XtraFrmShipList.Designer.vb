Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmShipList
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
    Friend WithEvents dtTxnDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkCurrency As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents txtSoNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtCustPo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MemoBillto As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtCustTelNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents glkPaymentTerm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents spnReserveCol11 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtReserveCol8 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol7 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol5 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdEditColName As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtReserveCol4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtReserveCol2 As DevExpress.XtraEditors.TextEdit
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
    Friend WithEvents gcDelDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcPackageNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcTransport As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepcmdDelete As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepUOM As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents RepositoryItemGridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView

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
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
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
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcDelDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcPackageNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTransport = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcTrackingNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcShipOut = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDriverName = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTruckNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDriverID = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRefNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.txtSearchSoNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkSearchCustomer = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkShipListNo = New DevExpress.XtraEditors.GridLookUpEdit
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
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.lycItemDateTime9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.memoreserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepShipMethod = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkPriority = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkSalesInCharge = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycitemSalesPerson = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemPriority = New DevExpress.XtraLayout.LayoutControlItem
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcDel = New DevExpress.XtraGrid.Columns.GridColumn
        Me.glkShipBy = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LycItemShipBy = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepDriverName = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepTruckNo = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.cmdNewRecord = New DevExpress.XtraEditors.SimpleButton
        Me.lycAddNewRecord = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.DockPanelLeft.Text = "Shipping List"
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
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.glkCurrency)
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
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.memoreserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.HyperLinkAddMoreInfo)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.glkPriority)
        Me.lycMain.Controls.Add(Me.glkSalesInCharge)
        Me.lycMain.Controls.Add(Me.dtpReserveCol10)
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.spnReserveCol12)
        Me.lycMain.Controls.Add(Me.glkShipBy)
        Me.lycMain.Controls.Add(Me.cmdNewRecord)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem19.Control = Me.txtFaxNo
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem19.Text = "Fax No"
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
        Me.LayoutControlItem42.Control = Me.MemoRemark
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem42.Text = "Remark"
        Me.LayoutControlItem12.Control = Me.cmdConvertTo
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 108)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem12.TextVisible = False
        Me.LayoutControlItem7.Control = Me.dtTxnDate
        Me.LayoutControlItem7.Location = New System.Drawing.Point(380, 108)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "Txn Date"
        Me.lycItemSearchStatus.Control = Me.txtStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(0, 132)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.LayoutControlItem14.Control = Me.txtTxnNo
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.Text = "Txn No"
        Me.LayoutControlItem27.Control = Me.glkCurrency
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem27.Text = "Currency"
        Me.LayoutControlItem31.Control = Me.txtSoNo
        Me.LayoutControlItem31.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem31.Text = "So No"
        Me.LayoutControlItem32.Control = Me.txtCustPo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem32.Text = "Cust Po"
        Me.LayoutControlItem34.Control = Me.MemoBillto
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 204)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem34.Text = "Billto"
        Me.LayoutControlItem8.Control = Me.txtCustTelNo
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem8.Text = "Cust Tel No"
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(380, 264)
        Me.LycPaymentTerm.Name = "LycPaymentTerm"
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 24)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlItem26.Control = Me.spnReserveCol11
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Reserve Col11"
        Me.LayoutControlItem36.Control = Me.txtReserveCol8
        Me.LayoutControlItem36.Location = New System.Drawing.Point(380, 288)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.Text = "Reserve Col8"
        Me.LayoutControlItem29.Control = Me.txtReserveCol7
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem29.Text = "Reserve Col7"
        Me.LayoutControlItem6.Control = Me.txtReserveCol6
        Me.LayoutControlItem6.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem6.Text = "Reserve Col6"
        Me.LayoutControlItem23.Control = Me.txtReserveCol5
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.Text = "Reserve Col5"
        Me.LayoutControlItem40.Control = Me.cmdEditColName
        Me.LayoutControlItem40.Location = New System.Drawing.Point(380, 336)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem40.TextVisible = False
        Me.LayoutControlItem5.Control = Me.txtReserveCol4
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 360)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem5.Text = "Reserve Col4"
        Me.LayoutControlItem43.Control = Me.txtReserveCol3
        Me.LayoutControlItem43.Location = New System.Drawing.Point(380, 360)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem43.Text = "Reserve Col3"
        Me.LayoutControlItem44.Control = Me.txtReserveCol2
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem44.Text = "Reserve Col2"
        Me.LayoutControlItem45.Control = Me.cmdConfirm
        Me.LayoutControlItem45.Location = New System.Drawing.Point(380, 384)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem45.TextVisible = False
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.Location = New System.Drawing.Point(0, 408)
        Me.lycVoid.Name = "lycVoid"
        Me.lycVoid.Size = New System.Drawing.Size(380, 26)
        Me.lycVoid.TextVisible = False
        Me.LayoutControlItem3.Control = Me.cmdSave
        Me.LayoutControlItem3.Location = New System.Drawing.Point(380, 408)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem3.TextVisible = False
        Me.LayoutControlItem16.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 432)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlItem10.Control = Me.cmdClose
        Me.LayoutControlItem10.Location = New System.Drawing.Point(380, 432)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlItem20.Control = Me.cmdShowCustForm
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 456)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem20.TextVisible = False
        Me.LayoutControlItem1.Control = Me.cboAttentionTo
        Me.LayoutControlItem1.Location = New System.Drawing.Point(380, 456)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem1.Text = "Attention To"
        Me.LayoutControlItem11.Control = Me.cmdPrint
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 480)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem11.TextVisible = False
        Me.LayoutControlItem15.Control = Me.glkCustomer
        Me.LayoutControlItem15.Location = New System.Drawing.Point(380, 480)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem15.Text = "Customer"
        Me.LayoutControlItem17.Control = Me.gc
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 504)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlItem18.Control = Me.cmdClear
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 804)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem18.TextVisible = False
        Me.LayoutControlItem21.Control = Me.txtRevision
        Me.LayoutControlItem21.Location = New System.Drawing.Point(380, 804)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem21.Text = "Revision"
        Dim lyItemdtpReserveCol9 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemdtpReserveCol9.Control = Me.dtpReserveCol9
        lyItemdtpReserveCol9.Location = New System.Drawing.Point(0, 828)
        lyItemdtpReserveCol9.Name = "lyItemdtpReserveCol9"
        lyItemdtpReserveCol9.Size = New System.Drawing.Size(380, 24)
        lyItemdtpReserveCol9.Text = "Reserve Col9"
        Dim lyItemmemoreserveCol15 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemmemoreserveCol15.Control = Me.memoreserveCol15
        lyItemmemoreserveCol15.Location = New System.Drawing.Point(0, 852)
        lyItemmemoreserveCol15.Name = "lyItemmemoreserveCol15"
        lyItemmemoreserveCol15.Size = New System.Drawing.Size(760, 60)
        lyItemmemoreserveCol15.Text = "Memoreserve Col15"
        Dim lyItemspnReserveCol14 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol14.Control = Me.spnReserveCol14
        lyItemspnReserveCol14.Location = New System.Drawing.Point(0, 912)
        lyItemspnReserveCol14.Name = "lyItemspnReserveCol14"
        lyItemspnReserveCol14.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol14.Text = "Reserve Col14"
        Dim lyItemspnReserveCol13 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol13.Control = Me.spnReserveCol13
        lyItemspnReserveCol13.Location = New System.Drawing.Point(380, 912)
        lyItemspnReserveCol13.Name = "lyItemspnReserveCol13"
        lyItemspnReserveCol13.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol13.Text = "Reserve Col13"
        Dim lyItemHyperLinkAddMoreInfo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemHyperLinkAddMoreInfo.Control = Me.HyperLinkAddMoreInfo
        lyItemHyperLinkAddMoreInfo.Location = New System.Drawing.Point(0, 936)
        lyItemHyperLinkAddMoreInfo.Name = "lyItemHyperLinkAddMoreInfo"
        lyItemHyperLinkAddMoreInfo.Size = New System.Drawing.Size(380, 24)
        lyItemHyperLinkAddMoreInfo.TextVisible = False
        Dim lyItemHyperLinkEditAttachment As New DevExpress.XtraLayout.LayoutControlItem
        lyItemHyperLinkEditAttachment.Control = Me.HyperLinkEditAttachment
        lyItemHyperLinkEditAttachment.Location = New System.Drawing.Point(380, 936)
        lyItemHyperLinkEditAttachment.Name = "lyItemHyperLinkEditAttachment"
        lyItemHyperLinkEditAttachment.Size = New System.Drawing.Size(380, 24)
        lyItemHyperLinkEditAttachment.TextVisible = False
        Me.lycItemPriority.Control = Me.glkPriority
        Me.lycItemPriority.Location = New System.Drawing.Point(0, 960)
        Me.lycItemPriority.Name = "lycItemPriority"
        Me.lycItemPriority.Size = New System.Drawing.Size(380, 24)
        Me.lycItemPriority.Text = "Priority"
        Dim lyItemglkSalesInCharge As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkSalesInCharge.Control = Me.glkSalesInCharge
        lyItemglkSalesInCharge.Location = New System.Drawing.Point(380, 960)
        lyItemglkSalesInCharge.Name = "lyItemglkSalesInCharge"
        lyItemglkSalesInCharge.Size = New System.Drawing.Size(380, 24)
        lyItemglkSalesInCharge.Text = "Sales In Charge"
        Dim lyItemdtpReserveCol10 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemdtpReserveCol10.Control = Me.dtpReserveCol10
        lyItemdtpReserveCol10.Location = New System.Drawing.Point(0, 984)
        lyItemdtpReserveCol10.Name = "lyItemdtpReserveCol10"
        lyItemdtpReserveCol10.Size = New System.Drawing.Size(380, 24)
        lyItemdtpReserveCol10.Text = "Reserve Col10"
        Dim lyItemtxtReserveCol1 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReserveCol1.Control = Me.txtReserveCol1
        lyItemtxtReserveCol1.Location = New System.Drawing.Point(380, 984)
        lyItemtxtReserveCol1.Name = "lyItemtxtReserveCol1"
        lyItemtxtReserveCol1.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReserveCol1.Text = "Reserve Col1"
        Dim lyItemspnReserveCol12 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemspnReserveCol12.Control = Me.spnReserveCol12
        lyItemspnReserveCol12.Location = New System.Drawing.Point(0, 1008)
        lyItemspnReserveCol12.Name = "lyItemspnReserveCol12"
        lyItemspnReserveCol12.Size = New System.Drawing.Size(380, 24)
        lyItemspnReserveCol12.Text = "Reserve Col12"
        Me.LycItemShipBy.Control = Me.glkShipBy
        Me.LycItemShipBy.Location = New System.Drawing.Point(380, 1008)
        Me.LycItemShipBy.Name = "LycItemShipBy"
        Me.LycItemShipBy.Size = New System.Drawing.Size(380, 24)
        Me.LycItemShipBy.Text = "Ship By"
        Me.lycAddNewRecord.Control = Me.cmdNewRecord
        Me.lycAddNewRecord.Location = New System.Drawing.Point(0, 1032)
        Me.lycAddNewRecord.Name = "lycAddNewRecord"
        Me.lycAddNewRecord.Size = New System.Drawing.Size(380, 26)
        Me.lycAddNewRecord.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem24, Me.LayoutControlItem4, Me.LayoutControlItem13, Me.LayoutControlItem42, Me.LayoutControlItem12, Me.LayoutControlItem7, Me.lycItemSearchStatus, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.LayoutControlItem31, Me.LayoutControlItem32, Me.LayoutControlItem34, Me.LayoutControlItem8, Me.LycPaymentTerm, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem29, Me.LayoutControlItem6, Me.LayoutControlItem23, Me.LayoutControlItem40, Me.LayoutControlItem5, Me.LayoutControlItem43, Me.LayoutControlItem44, Me.LayoutControlItem45, Me.lycVoid, Me.LayoutControlItem3, Me.LayoutControlItem16, Me.LayoutControlItem10, Me.LayoutControlItem20, Me.LayoutControlItem1, Me.LayoutControlItem11, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem21, lyItemdtpReserveCol9, lyItemmemoreserveCol15, lyItemspnReserveCol14, lyItemspnReserveCol13, lyItemHyperLinkAddMoreInfo, lyItemHyperLinkEditAttachment, Me.lycItemPriority, lyItemglkSalesInCharge, lyItemdtpReserveCol10, lyItemtxtReserveCol1, lyItemspnReserveCol12, Me.LycItemShipBy, Me.lycAddNewRecord})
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
        Me.lycSearch.Controls.Add(Me.glkShipListNo)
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
        Dim lyItemglkShipListNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkShipListNo.Control = Me.glkShipListNo
        lyItemglkShipListNo.Location = New System.Drawing.Point(380, 48)
        lyItemglkShipListNo.Name = "lyItemglkShipListNo"
        lyItemglkShipListNo.Size = New System.Drawing.Size(380, 24)
        lyItemglkShipListNo.Text = "Ship List No"
        Dim lyItemcmbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmbSearchBy.Control = Me.cmbSearchBy
        lyItemcmbSearchBy.Location = New System.Drawing.Point(0, 72)
        lyItemcmbSearchBy.Name = "lyItemcmbSearchBy"
        lyItemcmbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcmbSearchBy.Text = "Search By"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemSearchSO, Me.lycItemBtnASearch, Me.lycitemSearchCust, lyItemcboStatus, lyItemglkSearchCustomer, lyItemglkShipListNo, lyItemcmbSearchBy})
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
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtStatus.Name = "txtStatus"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.glkCurrency.Name = "glkCurrency"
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
        Me.glkShipListNo.Name = "glkShipListNo"
        Me.glkShipListNo.Properties.View = Me.GridView2
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.txtRevision.Name = "txtRevision"
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.memoreserveCol15.Name = "memoreserveCol15"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.HyperLinkAddMoreInfo.Name = "HyperLinkAddMoreInfo"
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.RepShipMethod.View = Me.GridView3
        Me.glkPriority.Name = "glkPriority"
        Me.glkPriority.Properties.View = Me.GridView6
        Me.glkSalesInCharge.Name = "glkSalesInCharge"
        Me.glkSalesInCharge.Properties.View = Me.GridView5
        Me.dtpReserveCol10.Name = "dtpReserveCol10"
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.spnReserveCol12.Name = "spnReserveCol12"
        Me.glkShipBy.Name = "glkShipBy"
        Me.glkShipBy.Properties.View = Me.GridView8
        Me.RepDriverName.View = Me.GridView9
        Me.RepTruckNo.View = Me.GridView10
        Me.cmdNewRecord.Name = "cmdNewRecord"
        Me.cmdNewRecord.Text = "New Record"
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Shipping List No", "Packing List No", "Picking List No", "Sales Order No"})
        '
        'gc
        '
        Me.gc.Name = "gc"
        Me.gc.MainView = Me.gv
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck, Me.RepcmdDelete, Me.RepDate, Me.RepUOM})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcDelDate, Me.gcPackageNo, Me.gcTransport, Me.gcTrackingNo, Me.gcShipOut, Me.gcDriverName, Me.gcTruckNo, Me.gcDriverID, Me.gcRefNo, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcDel, Me.gcMoreDesc})
        Me.gv.Name = "gv"
        Me.gcDelDate.Caption = "Del Date"
        Me.gcDelDate.FieldName = "DelDate"
        Me.gcDelDate.Name = "gcDelDate"
        Me.gcDelDate.Visible = True
        Me.gcDelDate.VisibleIndex = 0
        Me.gcPackageNo.Caption = "Package No"
        Me.gcPackageNo.FieldName = "PackageNo"
        Me.gcPackageNo.Name = "gcPackageNo"
        Me.gcPackageNo.Visible = True
        Me.gcPackageNo.VisibleIndex = 1
        Me.gcTransport.Caption = "Transport"
        Me.gcTransport.FieldName = "Transport"
        Me.gcTransport.Name = "gcTransport"
        Me.gcTransport.Visible = True
        Me.gcTransport.VisibleIndex = 2
        Me.gcTrackingNo.Caption = "Tracking No"
        Me.gcTrackingNo.FieldName = "TrackingNo"
        Me.gcTrackingNo.Name = "gcTrackingNo"
        Me.gcTrackingNo.Visible = True
        Me.gcTrackingNo.VisibleIndex = 3
        Me.gcShipOut.Caption = "Ship Out"
        Me.gcShipOut.FieldName = "ShipOut"
        Me.gcShipOut.Name = "gcShipOut"
        Me.gcShipOut.Visible = True
        Me.gcShipOut.VisibleIndex = 4
        Me.gcDriverName.Caption = "Driver Name"
        Me.gcDriverName.FieldName = "DriverName"
        Me.gcDriverName.Name = "gcDriverName"
        Me.gcDriverName.Visible = True
        Me.gcDriverName.VisibleIndex = 5
        Me.gcTruckNo.Caption = "Truck No"
        Me.gcTruckNo.FieldName = "TruckNo"
        Me.gcTruckNo.Name = "gcTruckNo"
        Me.gcTruckNo.Visible = True
        Me.gcTruckNo.VisibleIndex = 6
        Me.gcDriverID.Caption = "Driver ID"
        Me.gcDriverID.FieldName = "DriverID"
        Me.gcDriverID.Name = "gcDriverID"
        Me.gcDriverID.Visible = True
        Me.gcDriverID.VisibleIndex = 7
        Me.gcRefNo.Caption = "Ref No"
        Me.gcRefNo.FieldName = "RefNo"
        Me.gcRefNo.Name = "gcRefNo"
        Me.gcRefNo.Visible = True
        Me.gcRefNo.VisibleIndex = 8
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Name = "gcReserveCol1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 9
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Name = "gcReserveCol2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 10
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Name = "gcReserveCol3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 11
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Name = "gcReserveCol4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 12
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Name = "gcReserveCol5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 13
        Me.gcDel.Caption = "Del"
        Me.gcDel.FieldName = "Del"
        Me.gcDel.Name = "gcDel"
        Me.gcDel.Visible = True
        Me.gcDel.VisibleIndex = 14
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 15
        '
        'gcTxnList
        '
        Me.gcTxnList.Name = "gcTxnList"
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemButtonEdit2, Me.RepositoryItemDateEdit2, Me.RepositoryItemGridLookUpEdit2, Me.RepShipMethod, Me.RepDriverName, Me.RepTruckNo, Me.RepMoreDesc})
        Me.gcTxnList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewTxnList})
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.GridViewTxnList.Name = "GridViewTxnList"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.FieldName = "strTxnNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.FieldName = "strRefTxn"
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
        Me.gcRevTxnNo.FieldName = "Col_RevNo"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        '
        'XtraFrmShipList
        '
        AddHandler Me.Load, AddressOf Me.frmShipping_Load
        AddHandler Me.FormClosing, AddressOf Me.Form_FormClosing
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanelLeft)
        Me.Name = "XtraFrmShipList"
        Me.Text = "Shipping List"
    End Sub
End Class

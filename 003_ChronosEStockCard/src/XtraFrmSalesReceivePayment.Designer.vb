Partial Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents colCustCode As DevExpress.XtraGrid.Columns.GridColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.colCustCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit
        Me.glkPayType = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.lblLine = New DevExpress.XtraEditors.LabelControl
        Me.txtLessCredit = New DevExpress.XtraEditors.TextEdit
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtCheqRefNo = New DevExpress.XtraEditors.TextEdit
        Me.MemoBillTo = New DevExpress.XtraEditors.MemoEdit
        Me.txtCustTelNo = New DevExpress.XtraEditors.TextEdit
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
        Me.gcInvDate = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcInvno = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLessDeposit = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.gcInvAmt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcDueamt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReceiveAmt = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcTick = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcfromCurrency = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcToCurrency = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcLocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcreservecol1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gxIdx = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepTaxScheme = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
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
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrint = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycConfirm = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCustName = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCheqRefNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycPayNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPayType = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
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
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.ComboBoxEdit3 = New DevExpress.XtraEditors.ComboBoxEdit
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton
        Me.ComboBoxEdit4 = New DevExpress.XtraEditors.ComboBoxEdit
        Me.GridLookUpEdit3 = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridLookUpEdit4 = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem47 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem48 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem49 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem50 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem51 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem52 = New DevExpress.XtraLayout.LayoutControlItem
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
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycItemGridTxnList = New DevExpress.XtraLayout.LayoutControlItem
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit
        Me.btnAdvSearch = New DevExpress.XtraEditors.SimpleButton
        Me.btnSearch = New DevExpress.XtraEditors.SimpleButton
        Me.cbStatus = New DevExpress.XtraEditors.ComboBoxEdit
        Me.glkCust = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.glkPayNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl
        Me.gcSearch = New DevExpress.XtraGrid.GridControl
        Me.gvSearch = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.RepositoryItemGridLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.GridView14 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem53 = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtReceiveAmt = New DevExpress.XtraEditors.TextEdit
        Me.lycReceivePay = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtDueAmt = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.RepCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.glkBankName = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycBankName = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcRevTxn = New DevExpress.XtraGrid.Columns.GridColumn
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.cmdAutoFill = New DevExpress.XtraEditors.SimpleButton
        Me.lycAutoFilButton = New DevExpress.XtraLayout.LayoutControlItem
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit
        Me.lycCurrency = New DevExpress.XtraLayout.LayoutControlItem
        Me.gcAlreadyReceive = New DevExpress.XtraGrid.Columns.GridColumn
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem
        Me.colCustCode = New DevExpress.XtraGrid.Columns.GridColumn
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.Size = New System.Drawing.Size(260, 600)
        Me.DockPanel1.Text = "Receive Payment List"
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
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.LayoutControl3)
        Me.SplitContainerControl1.SplitterPosition = 190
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
        Me.lycMain.Controls.Add(Me.MemoReserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.dtpReserveCol9)
        Me.lycMain.Controls.Add(Me.glkPayType)
        Me.lycMain.Controls.Add(Me.HyperLinkEditAttachment)
        Me.lycMain.Controls.Add(Me.txtRevision)
        Me.lycMain.Controls.Add(Me.txtFaxNo)
        Me.lycMain.Controls.Add(Me.lblLine)
        Me.lycMain.Controls.Add(Me.txtLessCredit)
        Me.lycMain.Controls.Add(Me.MemoRemark)
        Me.lycMain.Controls.Add(Me.dtTxnDate)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.txtCheqRefNo)
        Me.lycMain.Controls.Add(Me.MemoBillTo)
        Me.lycMain.Controls.Add(Me.txtCustTelNo)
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
        Me.lycMain.Controls.Add(Me.sccQuotation)
        Me.lycMain.Controls.Add(Me.TextEdit2)
        Me.lycMain.Controls.Add(Me.SimpleButton3)
        Me.lycMain.Controls.Add(Me.SimpleButton4)
        Me.lycMain.Controls.Add(Me.txtReceiveAmt)
        Me.lycMain.Controls.Add(Me.txtDueAmt)
        Me.lycMain.Controls.Add(Me.glkBankName)
        Me.lycMain.Controls.Add(Me.cmdAutoFill)
        Me.lycMain.Controls.Add(Me.glkCurrency)
        Me.lycMain.Controls.Add(Me.cmdEditDoc)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.LayoutControlItem1.Control = Me.MemoReserveCol15
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem1.Text = "Reserve Col15"
        Me.LayoutControlItem15.Control = Me.spnReserveCol14
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 60)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem15.Text = "Reserve Col14"
        Me.LayoutControlItem16.Control = Me.spnReserveCol13
        Me.LayoutControlItem16.Location = New System.Drawing.Point(380, 60)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem16.Text = "Reserve Col13"
        Me.LayoutControlItem17.Control = Me.dtpReserveCol9
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 84)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem17.Text = "Reserve Col9"
        Me.lycPayType.Control = Me.glkPayType
        Me.lycPayType.Location = New System.Drawing.Point(380, 84)
        Me.lycPayType.Name = "lycPayType"
        Me.lycPayType.Size = New System.Drawing.Size(380, 24)
        Me.lycPayType.Text = "Pay Type"
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(0, 108)
        Me.lycItemHyperLinkAttachment.Name = "lycItemHyperLinkAttachment"
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 24)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Me.LayoutControlItem4.Control = Me.txtRevision
        Me.LayoutControlItem4.Location = New System.Drawing.Point(380, 108)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem4.Text = "Revision"
        Me.LayoutControlItem7.Control = Me.txtFaxNo
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 132)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem7.Text = "Fax No"
        Me.LayoutControlItem14.Control = Me.lblLine
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 132)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem14.TextVisible = False
        Me.LayoutControlItem27.Control = Me.txtLessCredit
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem27.Text = "Less Credit"
        Me.LayoutControlItem29.Control = Me.MemoRemark
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 180)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem29.Text = "Remark"
        Me.LayoutControlItem6.Control = Me.dtTxnDate
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem6.Text = "Txn Date"
        Me.lycItemSearchStatus.Control = Me.txtStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(380, 240)
        Me.lycItemSearchStatus.Name = "lycItemSearchStatus"
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchStatus.Text = "Status"
        Me.LayoutControlItem41.Control = Me.txtTxnNo
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem41.Text = "Txn No"
        Me.lycCheqRefNo.Control = Me.txtCheqRefNo
        Me.lycCheqRefNo.Location = New System.Drawing.Point(380, 264)
        Me.lycCheqRefNo.Name = "lycCheqRefNo"
        Me.lycCheqRefNo.Size = New System.Drawing.Size(380, 24)
        Me.lycCheqRefNo.Text = "Cheq Ref No"
        Me.LayoutControlItem43.Control = Me.MemoBillTo
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem43.Text = "Bill To"
        Me.LayoutControlItem2.Control = Me.txtCustTelNo
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 348)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem2.Text = "Cust Tel No"
        Me.LayoutControlItem10.Control = Me.spnReserveCol12
        Me.LayoutControlItem10.Location = New System.Drawing.Point(380, 348)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem10.Text = "Reserve Col12"
        Me.LayoutControlItem26.Control = Me.spnReserveCol11
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 372)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem26.Text = "Reserve Col11"
        Me.LayoutControlItem36.Control = Me.dtpReserveCol10
        Me.LayoutControlItem36.Location = New System.Drawing.Point(380, 372)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem36.Text = "Reserve Col10"
        Me.LayoutControlItem23.Control = Me.txtReserveCol8
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 396)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem23.Text = "Reserve Col8"
        Me.LayoutControlItem21.Control = Me.txtReserveCol7
        Me.LayoutControlItem21.Location = New System.Drawing.Point(380, 396)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem21.Text = "Reserve Col7"
        Me.LayoutControlItem46.Control = Me.txtReserveCol6
        Me.LayoutControlItem46.Location = New System.Drawing.Point(0, 420)
        Me.LayoutControlItem46.Name = "LayoutControlItem46"
        Me.LayoutControlItem46.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem46.Text = "Reserve Col6"
        Me.LayoutControlItem47.Control = Me.txtReserveCol5
        Me.LayoutControlItem47.Location = New System.Drawing.Point(380, 420)
        Me.LayoutControlItem47.Name = "LayoutControlItem47"
        Me.LayoutControlItem47.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem47.Text = "Reserve Col5"
        Me.LayoutControlItem48.Control = Me.cmdEditColName
        Me.LayoutControlItem48.Location = New System.Drawing.Point(0, 444)
        Me.LayoutControlItem48.Name = "LayoutControlItem48"
        Me.LayoutControlItem48.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem48.TextVisible = False
        Me.LayoutControlItem49.Control = Me.txtReserveCol4
        Me.LayoutControlItem49.Location = New System.Drawing.Point(380, 444)
        Me.LayoutControlItem49.Name = "LayoutControlItem49"
        Me.LayoutControlItem49.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem49.Text = "Reserve Col4"
        Me.LayoutControlItem50.Control = Me.txtReserveCol3
        Me.LayoutControlItem50.Location = New System.Drawing.Point(0, 468)
        Me.LayoutControlItem50.Name = "LayoutControlItem50"
        Me.LayoutControlItem50.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem50.Text = "Reserve Col3"
        Me.LayoutControlItem51.Control = Me.txtReserveCol2
        Me.LayoutControlItem51.Location = New System.Drawing.Point(380, 468)
        Me.LayoutControlItem51.Name = "LayoutControlItem51"
        Me.LayoutControlItem51.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem51.Text = "Reserve Col2"
        Me.LayoutControlItem52.Control = Me.txtReserveCol1
        Me.LayoutControlItem52.Location = New System.Drawing.Point(0, 492)
        Me.LayoutControlItem52.Name = "LayoutControlItem52"
        Me.LayoutControlItem52.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem52.Text = "Reserve Col1"
        Me.lycConfirm.Control = Me.cmdConfirm
        Me.lycConfirm.Location = New System.Drawing.Point(380, 492)
        Me.lycConfirm.Name = "lycConfirm"
        Me.lycConfirm.Size = New System.Drawing.Size(380, 26)
        Me.lycConfirm.TextVisible = False
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.Location = New System.Drawing.Point(0, 516)
        Me.lycVoid.Name = "lycVoid"
        Me.lycVoid.Size = New System.Drawing.Size(380, 26)
        Me.lycVoid.TextVisible = False
        Me.lycSave.Control = Me.cmdSave
        Me.lycSave.Location = New System.Drawing.Point(380, 516)
        Me.lycSave.Name = "lycSave"
        Me.lycSave.Size = New System.Drawing.Size(380, 26)
        Me.lycSave.TextVisible = False
        Me.LayoutControlItem11.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 540)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem11.TextVisible = False
        Me.lycClose.Control = Me.cmdClose
        Me.lycClose.Location = New System.Drawing.Point(380, 540)
        Me.lycClose.Name = "lycClose"
        Me.lycClose.Size = New System.Drawing.Size(380, 26)
        Me.lycClose.TextVisible = False
        Me.LayoutControlItem22.Control = Me.cmdShowCustForm
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 564)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem22.TextVisible = False
        Me.lycNetAmount.Control = Me.txtNetAmount
        Me.lycNetAmount.Location = New System.Drawing.Point(380, 564)
        Me.lycNetAmount.Name = "lycNetAmount"
        Me.lycNetAmount.Size = New System.Drawing.Size(380, 24)
        Me.lycNetAmount.Text = "Net Amount"
        Me.LayoutControlItem28.Control = Me.cboAttentionTo
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 588)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem28.Text = "Attention To"
        Me.lycPrint.Control = Me.cmdPrint
        Me.lycPrint.Location = New System.Drawing.Point(380, 588)
        Me.lycPrint.Name = "lycPrint"
        Me.lycPrint.Size = New System.Drawing.Size(380, 26)
        Me.lycPrint.TextVisible = False
        Me.LayoutControlItem30.Control = Me.glkCustomer
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 612)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem30.Text = "Customer"
        Me.LayoutControlItem33.Control = Me.gc
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 636)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem33.TextVisible = False
        Me.lycClear.Control = Me.cmdClear
        Me.lycClear.Location = New System.Drawing.Point(0, 936)
        Me.lycClear.Name = "lycClear"
        Me.lycClear.Size = New System.Drawing.Size(380, 26)
        Me.lycClear.TextVisible = False
        Me.LayoutControlItem39.Control = Me.sccQuotation
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 960)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(760, 300)
        Me.LayoutControlItem39.TextVisible = False
        Me.LayoutControlItem53.Control = Me.TextEdit2
        Me.LayoutControlItem53.Location = New System.Drawing.Point(0, 1260)
        Me.LayoutControlItem53.Name = "LayoutControlItem53"
        Me.LayoutControlItem53.Size = New System.Drawing.Size(380, 24)
        Me.LayoutControlItem53.Text = "Text Edit2"
        Me.LayoutControlItem8.Control = Me.SimpleButton3
        Me.LayoutControlItem8.Location = New System.Drawing.Point(380, 1260)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem8.TextVisible = False
        Dim lyItemSimpleButton4 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemSimpleButton4.Control = Me.SimpleButton4
        lyItemSimpleButton4.Location = New System.Drawing.Point(0, 1284)
        lyItemSimpleButton4.Name = "lyItemSimpleButton4"
        lyItemSimpleButton4.Size = New System.Drawing.Size(380, 26)
        lyItemSimpleButton4.TextVisible = False
        Dim lyItemtxtReceiveAmt As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtReceiveAmt.Control = Me.txtReceiveAmt
        lyItemtxtReceiveAmt.Location = New System.Drawing.Point(380, 1284)
        lyItemtxtReceiveAmt.Name = "lyItemtxtReceiveAmt"
        lyItemtxtReceiveAmt.Size = New System.Drawing.Size(380, 24)
        lyItemtxtReceiveAmt.Text = "Receive Amt"
        Dim lyItemtxtDueAmt As New DevExpress.XtraLayout.LayoutControlItem
        lyItemtxtDueAmt.Control = Me.txtDueAmt
        lyItemtxtDueAmt.Location = New System.Drawing.Point(0, 1308)
        lyItemtxtDueAmt.Name = "lyItemtxtDueAmt"
        lyItemtxtDueAmt.Size = New System.Drawing.Size(380, 24)
        lyItemtxtDueAmt.Text = "Due Amt"
        Me.lycBankName.Control = Me.glkBankName
        Me.lycBankName.Location = New System.Drawing.Point(380, 1308)
        Me.lycBankName.Name = "lycBankName"
        Me.lycBankName.Size = New System.Drawing.Size(380, 24)
        Me.lycBankName.Text = "Bank Name"
        Dim lyItemcmdAutoFill As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmdAutoFill.Control = Me.cmdAutoFill
        lyItemcmdAutoFill.Location = New System.Drawing.Point(0, 1332)
        lyItemcmdAutoFill.Name = "lyItemcmdAutoFill"
        lyItemcmdAutoFill.Size = New System.Drawing.Size(380, 26)
        lyItemcmdAutoFill.TextVisible = False
        Me.lycCurrency.Control = Me.glkCurrency
        Me.lycCurrency.Location = New System.Drawing.Point(380, 1332)
        Me.lycCurrency.Name = "lycCurrency"
        Me.lycCurrency.Size = New System.Drawing.Size(380, 24)
        Me.lycCurrency.Text = "Currency"
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(0, 1356)
        Me.lycEditDoc.Name = "lycEditDoc"
        Me.lycEditDoc.Size = New System.Drawing.Size(380, 26)
        Me.lycEditDoc.TextVisible = False
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.lycPayType, Me.lycItemHyperLinkAttachment, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.LayoutControlItem14, Me.LayoutControlItem27, Me.LayoutControlItem29, Me.LayoutControlItem6, Me.lycItemSearchStatus, Me.LayoutControlItem41, Me.lycCheqRefNo, Me.LayoutControlItem43, Me.LayoutControlItem2, Me.LayoutControlItem10, Me.LayoutControlItem26, Me.LayoutControlItem36, Me.LayoutControlItem23, Me.LayoutControlItem21, Me.LayoutControlItem46, Me.LayoutControlItem47, Me.LayoutControlItem48, Me.LayoutControlItem49, Me.LayoutControlItem50, Me.LayoutControlItem51, Me.LayoutControlItem52, Me.lycConfirm, Me.lycVoid, Me.lycSave, Me.LayoutControlItem11, Me.lycClose, Me.LayoutControlItem22, Me.lycNetAmount, Me.LayoutControlItem28, Me.lycPrint, Me.LayoutControlItem30, Me.LayoutControlItem33, Me.lycClear, Me.LayoutControlItem39, Me.LayoutControlItem53, Me.LayoutControlItem8, lyItemSimpleButton4, lyItemtxtReceiveAmt, lyItemtxtDueAmt, Me.lycBankName, lyItemcmdAutoFill, Me.lycCurrency, Me.lycEditDoc})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lycSearch
        '
        Me.lycSearch.Controls.Add(Me.cmbSearchBy)
        Me.lycSearch.Controls.Add(Me.cboStatus)
        Me.lycSearch.Controls.Add(Me.glkSearchCustomer)
        Me.lycSearch.Controls.Add(Me.glkInvoiceNo)
        Me.lycSearch.Controls.Add(Me.txtSearchSoNo)
        Me.lycSearch.Controls.Add(Me.cmdSearch)
        Me.lycSearch.Controls.Add(Me.cmdASearch)
        Me.lycSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycSearch.Name = "lycSearch"
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Dim lyItemcmbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcmbSearchBy.Control = Me.cmbSearchBy
        lyItemcmbSearchBy.Location = New System.Drawing.Point(0, 0)
        lyItemcmbSearchBy.Name = "lyItemcmbSearchBy"
        lyItemcmbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcmbSearchBy.Text = "Search By"
        Dim lyItemcboStatus As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcboStatus.Control = Me.cboStatus
        lyItemcboStatus.Location = New System.Drawing.Point(380, 0)
        lyItemcboStatus.Name = "lyItemcboStatus"
        lyItemcboStatus.Size = New System.Drawing.Size(380, 24)
        lyItemcboStatus.Text = "Status"
        Me.lycitemSearchCust.Control = Me.glkSearchCustomer
        Me.lycitemSearchCust.Location = New System.Drawing.Point(0, 24)
        Me.lycitemSearchCust.Name = "lycitemSearchCust"
        Me.lycitemSearchCust.Size = New System.Drawing.Size(380, 24)
        Me.lycitemSearchCust.Text = "Search Customer"
        Dim lyItemglkInvoiceNo As New DevExpress.XtraLayout.LayoutControlItem
        lyItemglkInvoiceNo.Control = Me.glkInvoiceNo
        lyItemglkInvoiceNo.Location = New System.Drawing.Point(380, 24)
        lyItemglkInvoiceNo.Name = "lyItemglkInvoiceNo"
        lyItemglkInvoiceNo.Size = New System.Drawing.Size(380, 24)
        lyItemglkInvoiceNo.Text = "Invoice No"
        Me.lycItemSearchSO.Control = Me.txtSearchSoNo
        Me.lycItemSearchSO.Location = New System.Drawing.Point(0, 48)
        Me.lycItemSearchSO.Name = "lycItemSearchSO"
        Me.lycItemSearchSO.Size = New System.Drawing.Size(380, 24)
        Me.lycItemSearchSO.Text = "Search So No"
        Me.lycItembtnSearch.Control = Me.cmdSearch
        Me.lycItembtnSearch.Location = New System.Drawing.Point(380, 48)
        Me.lycItembtnSearch.Name = "lycItembtnSearch"
        Me.lycItembtnSearch.Size = New System.Drawing.Size(380, 26)
        Me.lycItembtnSearch.TextVisible = False
        Me.lycItemBtnASearch.Control = Me.cmdASearch
        Me.lycItemBtnASearch.Location = New System.Drawing.Point(0, 72)
        Me.lycItemBtnASearch.Name = "lycItemBtnASearch"
        Me.lycItemBtnASearch.Size = New System.Drawing.Size(380, 26)
        Me.lycItemBtnASearch.TextVisible = False
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemcmbSearchBy, lyItemcboStatus, Me.lycitemSearchCust, lyItemglkInvoiceNo, Me.lycItemSearchSO, Me.lycItembtnSearch, Me.lycItemBtnASearch})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.ComboBoxEdit3)
        Me.LayoutControl2.Controls.Add(Me.ComboBoxEdit4)
        Me.LayoutControl2.Controls.Add(Me.GridLookUpEdit3)
        Me.LayoutControl2.Controls.Add(Me.GridLookUpEdit4)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup4
        Dim lyItemComboBoxEdit3 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemComboBoxEdit3.Control = Me.ComboBoxEdit3
        lyItemComboBoxEdit3.Location = New System.Drawing.Point(0, 0)
        lyItemComboBoxEdit3.Name = "lyItemComboBoxEdit3"
        lyItemComboBoxEdit3.Size = New System.Drawing.Size(380, 24)
        lyItemComboBoxEdit3.Text = "Combo Box Edit3"
        Dim lyItemComboBoxEdit4 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemComboBoxEdit4.Control = Me.ComboBoxEdit4
        lyItemComboBoxEdit4.Location = New System.Drawing.Point(380, 0)
        lyItemComboBoxEdit4.Name = "lyItemComboBoxEdit4"
        lyItemComboBoxEdit4.Size = New System.Drawing.Size(380, 24)
        lyItemComboBoxEdit4.Text = "Combo Box Edit4"
        Dim lyItemGridLookUpEdit3 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemGridLookUpEdit3.Control = Me.GridLookUpEdit3
        lyItemGridLookUpEdit3.Location = New System.Drawing.Point(0, 24)
        lyItemGridLookUpEdit3.Name = "lyItemGridLookUpEdit3"
        lyItemGridLookUpEdit3.Size = New System.Drawing.Size(380, 24)
        lyItemGridLookUpEdit3.Text = "Grid Look Up Edit3"
        Dim lyItemGridLookUpEdit4 As New DevExpress.XtraLayout.LayoutControlItem
        lyItemGridLookUpEdit4.Control = Me.GridLookUpEdit4
        lyItemGridLookUpEdit4.Location = New System.Drawing.Point(380, 24)
        lyItemGridLookUpEdit4.Name = "lyItemGridLookUpEdit4"
        lyItemGridLookUpEdit4.Size = New System.Drawing.Size(380, 24)
        lyItemGridLookUpEdit4.Text = "Grid Look Up Edit4"
        Me.LayoutControlGroup4.GroupBordersVisible = False
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemComboBoxEdit3, lyItemComboBoxEdit4, lyItemGridLookUpEdit3, lyItemGridLookUpEdit4})
        Me.LayoutControlGroup4.Name = "Root"
        Me.LayoutControlGroup4.TextVisible = False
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
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cbSearchBy)
        Me.LayoutControl1.Controls.Add(Me.btnAdvSearch)
        Me.LayoutControl1.Controls.Add(Me.btnSearch)
        Me.LayoutControl1.Controls.Add(Me.cbStatus)
        Me.LayoutControl1.Controls.Add(Me.glkCust)
        Me.LayoutControl1.Controls.Add(Me.glkPayNo)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Dim lyItemcbSearchBy As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcbSearchBy.Control = Me.cbSearchBy
        lyItemcbSearchBy.Location = New System.Drawing.Point(0, 0)
        lyItemcbSearchBy.Name = "lyItemcbSearchBy"
        lyItemcbSearchBy.Size = New System.Drawing.Size(380, 24)
        lyItemcbSearchBy.Text = "Search By"
        Dim lyItembtnAdvSearch As New DevExpress.XtraLayout.LayoutControlItem
        lyItembtnAdvSearch.Control = Me.btnAdvSearch
        lyItembtnAdvSearch.Location = New System.Drawing.Point(380, 0)
        lyItembtnAdvSearch.Name = "lyItembtnAdvSearch"
        lyItembtnAdvSearch.Size = New System.Drawing.Size(380, 26)
        lyItembtnAdvSearch.TextVisible = False
        Dim lyItembtnSearch As New DevExpress.XtraLayout.LayoutControlItem
        lyItembtnSearch.Control = Me.btnSearch
        lyItembtnSearch.Location = New System.Drawing.Point(0, 24)
        lyItembtnSearch.Name = "lyItembtnSearch"
        lyItembtnSearch.Size = New System.Drawing.Size(380, 26)
        lyItembtnSearch.TextVisible = False
        Dim lyItemcbStatus As New DevExpress.XtraLayout.LayoutControlItem
        lyItemcbStatus.Control = Me.cbStatus
        lyItemcbStatus.Location = New System.Drawing.Point(380, 24)
        lyItemcbStatus.Name = "lyItemcbStatus"
        lyItemcbStatus.Size = New System.Drawing.Size(380, 24)
        lyItemcbStatus.Text = "Status"
        Me.lycCustName.Control = Me.glkCust
        Me.lycCustName.Location = New System.Drawing.Point(0, 48)
        Me.lycCustName.Name = "lycCustName"
        Me.lycCustName.Size = New System.Drawing.Size(380, 24)
        Me.lycCustName.Text = "Cust"
        Me.lycPayNo.Control = Me.glkPayNo
        Me.lycPayNo.Location = New System.Drawing.Point(380, 48)
        Me.lycPayNo.Name = "lycPayNo"
        Me.lycPayNo.Size = New System.Drawing.Size(380, 24)
        Me.lycPayNo.Text = "Pay No"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemcbSearchBy, lyItembtnAdvSearch, lyItembtnSearch, lyItemcbStatus, Me.lycCustName, Me.lycPayNo})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.gcSearch)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup5
        Dim lyItemgcSearch As New DevExpress.XtraLayout.LayoutControlItem
        lyItemgcSearch.Control = Me.gcSearch
        lyItemgcSearch.Location = New System.Drawing.Point(0, 0)
        lyItemgcSearch.Name = "lyItemgcSearch"
        lyItemgcSearch.Size = New System.Drawing.Size(760, 300)
        lyItemgcSearch.TextVisible = False
        Me.LayoutControlGroup5.GroupBordersVisible = False
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {lyItemgcSearch})
        Me.LayoutControlGroup5.Name = "Root"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'Editors, buttons, lookups and grids
        '
        Me.MemoReserveCol15.Name = "MemoReserveCol15"
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.dtpReserveCol9.Name = "dtpReserveCol9"
        Me.glkPayType.Name = "glkPayType"
        Me.glkPayType.Properties.View = Me.GridView6
        Me.HyperLinkEditAttachment.Name = "HyperLinkEditAttachment"
        Me.txtRevision.Name = "txtRevision"
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Text = ""
        Me.txtLessCredit.Name = "txtLessCredit"
        Me.MemoRemark.Name = "MemoRemark"
        Me.dtTxnDate.Name = "dtTxnDate"
        Me.txtStatus.Name = "txtStatus"
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.txtCheqRefNo.Name = "txtCheqRefNo"
        Me.MemoBillTo.Name = "MemoBillTo"
        Me.txtCustTelNo.Name = "txtCustTelNo"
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
        Me.RepTaxScheme.View = Me.GridView3
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        Me.cmbSearchBy.Name = "cmbSearchBy"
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
        Me.sccQuotation.Name = "sccQuotation"
        Me.ComboBoxEdit3.Name = "ComboBoxEdit3"
        Me.TextEdit2.Name = "TextEdit2"
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Text = "Simple Button3"
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Text = "Simple Button4"
        Me.ComboBoxEdit4.Name = "ComboBoxEdit4"
        Me.GridLookUpEdit3.Name = "GridLookUpEdit3"
        Me.GridLookUpEdit3.Properties.View = Me.GridView9
        Me.GridLookUpEdit4.Name = "GridLookUpEdit4"
        Me.GridLookUpEdit4.Properties.View = Me.GridView10
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView11
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.cbSearchBy.Name = "cbSearchBy"
        Me.btnAdvSearch.Name = "btnAdvSearch"
        Me.btnAdvSearch.Text = "Adv Search"
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Text = "Search"
        Me.cbStatus.Name = "cbStatus"
        Me.glkCust.Name = "glkCust"
        Me.glkCust.Properties.View = Me.GridView7
        Me.glkPayNo.Name = "glkPayNo"
        Me.glkPayNo.Properties.View = Me.GridView8
        Me.RepositoryItemGridLookUpEdit1.View = Me.GridView14
        Me.txtReceiveAmt.Name = "txtReceiveAmt"
        Me.txtDueAmt.Name = "txtDueAmt"
        Me.glkBankName.Name = "glkBankName"
        Me.glkBankName.Properties.View = Me.GridView5
        Me.cmdAutoFill.Name = "cmdAutoFill"
        Me.cmdAutoFill.Text = "Auto Fill"
        Me.glkCurrency.Name = "glkCurrency"
        Me.cmdEditDoc.Name = "cmdEditDoc"
        Me.cmdEditDoc.Text = "Edit Doc"
        Me.cbSearchBy.Properties.Items.AddRange(New Object() {"Receive Payment No", "Invoice No"})
        Me.cmbSearchBy.Properties.Items.AddRange(New Object() {"Receive Payment No", "Invoice No"})
        '
        'gc
        '
        Me.gc.Name = "gc"
        Me.gc.MainView = Me.gv
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepcmdDelete, Me.RepUOM, Me.RepTaxScheme})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcDelete, Me.gcInvDate, Me.gcInvno, Me.gcLessDeposit, Me.gcInvAmt, Me.gcDueamt, Me.gcReceiveAmt, Me.gcTick, Me.gcfromCurrency, Me.gcToCurrency, Me.gcRatio, Me.gcLocalLineTotal, Me.gcreservecol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gxIdx, Me.gcRevTxn, Me.gcAlreadyReceive, Me.gcMoreDesc})
        Me.gv.Name = "gv"
        Me.gcDelete.Caption = "Delete"
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Name = "gcDelete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 0
        Me.gcInvDate.Caption = "Inv Date"
        Me.gcInvDate.FieldName = "InvDate"
        Me.gcInvDate.Name = "gcInvDate"
        Me.gcInvDate.Visible = True
        Me.gcInvDate.VisibleIndex = 1
        Me.gcInvno.Caption = "Invno"
        Me.gcInvno.FieldName = "Invno"
        Me.gcInvno.Name = "gcInvno"
        Me.gcInvno.Visible = True
        Me.gcInvno.VisibleIndex = 2
        Me.gcLessDeposit.Caption = "Less Deposit"
        Me.gcLessDeposit.FieldName = "LessDeposit"
        Me.gcLessDeposit.Name = "gcLessDeposit"
        Me.gcLessDeposit.Visible = True
        Me.gcLessDeposit.VisibleIndex = 3
        Me.gcInvAmt.Caption = "Inv Amt"
        Me.gcInvAmt.FieldName = "InvAmt"
        Me.gcInvAmt.Name = "gcInvAmt"
        Me.gcInvAmt.Visible = True
        Me.gcInvAmt.VisibleIndex = 4
        Me.gcDueamt.Caption = "Dueamt"
        Me.gcDueamt.FieldName = "Dueamt"
        Me.gcDueamt.Name = "gcDueamt"
        Me.gcDueamt.Visible = True
        Me.gcDueamt.VisibleIndex = 5
        Me.gcReceiveAmt.Caption = "Receive Amt"
        Me.gcReceiveAmt.FieldName = "ReceiveAmt"
        Me.gcReceiveAmt.Name = "gcReceiveAmt"
        Me.gcReceiveAmt.Visible = True
        Me.gcReceiveAmt.VisibleIndex = 6
        Me.gcTick.Caption = "Tick"
        Me.gcTick.FieldName = "Check"
        Me.gcTick.Name = "gcTick"
        Me.gcTick.Visible = True
        Me.gcTick.VisibleIndex = 7
        Me.gcfromCurrency.Caption = "From Currency"
        Me.gcfromCurrency.FieldName = "fromCurrency"
        Me.gcfromCurrency.Name = "gcfromCurrency"
        Me.gcfromCurrency.Visible = True
        Me.gcfromCurrency.VisibleIndex = 8
        Me.gcToCurrency.Caption = "To Currency"
        Me.gcToCurrency.FieldName = "ToCurrency"
        Me.gcToCurrency.Name = "gcToCurrency"
        Me.gcToCurrency.Visible = True
        Me.gcToCurrency.VisibleIndex = 9
        Me.gcRatio.Caption = "Ratio"
        Me.gcRatio.FieldName = "Ratio"
        Me.gcRatio.Name = "gcRatio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 10
        Me.gcLocalLineTotal.Caption = "Local Line Total"
        Me.gcLocalLineTotal.FieldName = "LocalLineTotal"
        Me.gcLocalLineTotal.Name = "gcLocalLineTotal"
        Me.gcLocalLineTotal.Visible = True
        Me.gcLocalLineTotal.VisibleIndex = 11
        Me.gcreservecol1.Caption = "Reservecol1"
        Me.gcreservecol1.FieldName = "reservecol1"
        Me.gcreservecol1.Name = "gcreservecol1"
        Me.gcreservecol1.Visible = True
        Me.gcreservecol1.VisibleIndex = 12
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
        Me.gxIdx.Caption = "Gx Idx"
        Me.gxIdx.FieldName = "gxIdx"
        Me.gxIdx.Name = "gxIdx"
        Me.gxIdx.Visible = True
        Me.gxIdx.VisibleIndex = 17
        Me.gcRevTxn.Caption = "Rev Txn"
        Me.gcRevTxn.FieldName = "RevTxn"
        Me.gcRevTxn.Name = "gcRevTxn"
        Me.gcRevTxn.Visible = True
        Me.gcRevTxn.VisibleIndex = 18
        Me.gcAlreadyReceive.Caption = "Already Receive"
        Me.gcAlreadyReceive.FieldName = "AlreadyReceive"
        Me.gcAlreadyReceive.Name = "gcAlreadyReceive"
        Me.gcAlreadyReceive.Visible = True
        Me.gcAlreadyReceive.VisibleIndex = 19
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Name = "gcMoreDesc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 20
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
        Me.gcTxnNo.FieldName = "TxnNo"
        Me.gcTxnNo.Name = "gcTxnNo"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.FieldName = "TSONO"
        Me.gcTSONO.Name = "gcTSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.FieldName = "Status"
        Me.gcStatus.Name = "gcStatus"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.FieldName = "TxnDateTime"
        Me.gcTxnDateTime.Name = "gcTxnDateTime"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.FieldName = "RevTxnNo"
        Me.gcRevTxnNo.Name = "gcRevTxnNo"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        '
        'gcSearch
        '
        Me.gcSearch.Name = "gcSearch"
        Me.gcSearch.MainView = Me.gvSearch
        Me.gcSearch.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemButtonEdit1, Me.RepositoryItemDateEdit1, Me.RepositoryItemGridLookUpEdit1, Me.RepCheck, Me.RepTextEdit, Me.RepMoreDesc})
        Me.gcSearch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSearch})
        Me.gvSearch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCustCode, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5})
        Me.gvSearch.Name = "gvSearch"
        Me.colCustCode.Caption = "Customer"
        Me.colCustCode.FieldName = "CUSTOMER"
        Me.colCustCode.Name = "colCustCode"
        Me.colCustCode.Visible = True
        Me.colCustCode.VisibleIndex = 0
        Me.GridColumn1.Caption = "1"
        Me.GridColumn1.FieldName = "Recno"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn2.Caption = "2"
        Me.GridColumn2.FieldName = "TxnNo"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn3.Caption = "3"
        Me.GridColumn3.FieldName = "RevTxnNo"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn4.Caption = "4"
        Me.GridColumn4.FieldName = "AssignTo"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 4
        Me.GridColumn5.Caption = "5"
        Me.GridColumn5.FieldName = "CurrentAct"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 5
        '
        'XtraFrmSalesReceivePayment
        '
        AddHandler Me.Load, AddressOf Me.XtraFrmSalesReceivePayment_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmSalesReceivePayment_FormClosing
        Me.ClientSize = New System.Drawing.Size(1024, 640)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanel1)
        Me.Name = "XtraFrmSalesReceivePayment"
        Me.Text = "Receive Payment"
    End Sub
End Class

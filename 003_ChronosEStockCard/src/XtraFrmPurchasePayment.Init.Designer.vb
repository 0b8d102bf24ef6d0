Partial Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ' The designer code: the controls the pieces declare, in a plain layout (search and list in the
    ' docked search panel, the document in lycMain).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton()
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gcDeliveryCharges = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcAlreadyPayAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton()
        Me.lycR14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycR1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycSuppName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtBalance = New DevExpress.XtraEditors.TextEdit()
        Me.txtCredit = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController()
        Me.glkPaymentNo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkBankName = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycBankName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl()
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTSONO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcLastRevisionNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemGridTxnList = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit()
        Me.lycItemDateTime1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit()
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit()
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemMemoEdit15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkPaymentType = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtPayAmt = New DevExpress.XtraEditors.TextEdit()
        Me.txtChequeRefNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtVoucherNo = New DevExpress.XtraEditors.TextEdit()
        Me.lycVoucherNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycChequeRefNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycPayAmount = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.gcTick = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.idx = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcBillNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcbillAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcPayAmount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcBalance = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.cmdAutoFill = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcBillRevNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepBillNo = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit()
        Me.lycCurrency = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelSearch = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl()
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.cboStatus = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.glkSearchSupplier = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycitemSearchCust = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemSearchStatus = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItembtnSearch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemBtnASearch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.lblLine = New DevExpress.XtraEditors.LabelControl()
        Me.txtTotalBillAmount = New DevExpress.XtraEditors.TextEdit()
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.MemoAddress = New DevExpress.XtraEditors.MemoEdit()
        Me.txtSuppTelNo = New DevExpress.XtraEditors.TextEdit()
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit()
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit()
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdEditColName = New DevExpress.XtraEditors.SimpleButton()
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSupplierFil = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton()
        Me.txtPayAmount = New DevExpress.XtraEditors.TextEdit()
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.glkSupplier = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gc = New DevExpress.XtraGrid.GridControl()
        Me.SuspendLayout()
        '
        ' Grids, their views and columns
        '
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gc.MainView = Me.gv
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcMoreDesc, Me.gcDelete, Me.gcDeliveryCharges, Me.gcAlreadyPayAmount, Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo, Me.gcLastRevisionNo, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcTick, Me.idx, Me.gcBillNo, Me.gcbillAmount, Me.gcPayAmount, Me.gcBalance, Me.gcBillRevNo})
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepMoreDesc, Me.RepcmdDelete, Me.Repcheck, Me.RepositoryItemCheckEdit2, Me.RepBillNo})
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 0
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Caption = "Delete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 1
        Me.gcDelete.ColumnEdit = Me.RepcmdDelete
        Me.gcDeliveryCharges.FieldName = "DeliveryCharges"
        Me.gcDeliveryCharges.Caption = "Delivery Charges"
        Me.gcDeliveryCharges.Visible = True
        Me.gcDeliveryCharges.VisibleIndex = 2
        Me.gcAlreadyPayAmount.FieldName = "AlreadyPayAmount"
        Me.gcAlreadyPayAmount.Caption = "Already Pay Amount"
        Me.gcAlreadyPayAmount.Visible = True
        Me.gcAlreadyPayAmount.VisibleIndex = 3
        Me.gcAlreadyPayAmount.ColumnEdit = Me.Repcheck
        Me.gcTxnNo.FieldName = "TxnNo"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 4
        Me.gcTSONO.FieldName = "TSONO"
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 5
        Me.gcStatus.FieldName = "txnStatus"
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 6
        Me.gcTxnDateTime.FieldName = "Date"
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 7
        Me.gcRevTxnNo.FieldName = "RevTxnNo"
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 8
        Me.gcRevTxnNo.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.gcLastRevisionNo.FieldName = "lastRevisionNo"
        Me.gcLastRevisionNo.Caption = "Revision No"
        Me.gcLastRevisionNo.Visible = True
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 9
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 10
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 11
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 12
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 13
        Me.gcTick.FieldName = "Tick"
        Me.gcTick.Caption = "Tick"
        Me.gcTick.Visible = True
        Me.gcTick.VisibleIndex = 14
        Me.idx.FieldName = "idx"
        Me.idx.Caption = "idx"
        Me.idx.Visible = True
        Me.idx.VisibleIndex = 15
        Me.gcBillNo.FieldName = "BillNo"
        Me.gcBillNo.Caption = "Bill No"
        Me.gcBillNo.Visible = True
        Me.gcBillNo.VisibleIndex = 16
        Me.gcbillAmount.FieldName = "billAmount"
        Me.gcbillAmount.Caption = "bill Amount"
        Me.gcbillAmount.Visible = True
        Me.gcbillAmount.VisibleIndex = 17
        Me.gcPayAmount.FieldName = "PayAmount"
        Me.gcPayAmount.Caption = "Pay Amount"
        Me.gcPayAmount.Visible = True
        Me.gcPayAmount.VisibleIndex = 18
        Me.gcBalance.FieldName = "Balance"
        Me.gcBalance.Caption = "Balance"
        Me.gcBalance.Visible = True
        Me.gcBalance.VisibleIndex = 19
        Me.gcBillRevNo.FieldName = "BillNoRevNo"
        Me.gcBillRevNo.Caption = "Bill Rev No"
        Me.gcBillRevNo.Visible = True
        Me.gcBillRevNo.VisibleIndex = 20
        Me.gcBillRevNo.ColumnEdit = Me.RepBillNo
        Me.glkPaymentNo.Properties.View = Me.GridView2
        Me.glkBankName.Properties.View = Me.GridView3
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkPaymentType.Properties.View = Me.GridView6
        Me.glkSearchSupplier.Properties.View = Me.GridView4
        Me.glkSupplier.Properties.View = Me.GridLookUpEdit1View
        Me.cmdEditDoc.Text = "Edit Doc"
        Me.cmdClear.Text = "Clear"
        Me.cmdAutoFill.Text = "Auto Fill"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Text = "Search"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Text = "Void"
        Me.cmdSave.Text = "Save"
        Me.cmdSupplierFil.Text = "Supplier Fil"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Text = "Show Cust Form"
        Me.cmdPrint.Text = "Print"
        '
        ' lycSearch
        '
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Me.lycSearch.Name = "lycSearch"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.TextVisible = False
        Me.LayoutControlItem1.Control = Me.cmbSearchBy
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(240, 26)
        Me.LayoutControlItem1.Text = "Search By"
        Me.LayoutControlGroup3.AddItem(Me.LayoutControlItem1)
        Me.lycItemSearchStatus.Control = Me.cboStatus
        Me.lycItemSearchStatus.Location = New System.Drawing.Point(0, 26)
        Me.lycItemSearchStatus.Size = New System.Drawing.Size(240, 26)
        Me.lycItemSearchStatus.Text = "Status"
        Me.LayoutControlGroup3.AddItem(Me.lycItemSearchStatus)
        Me.lycitemSearchCust.Control = Me.glkSearchSupplier
        Me.lycitemSearchCust.Location = New System.Drawing.Point(0, 52)
        Me.lycitemSearchCust.Size = New System.Drawing.Size(240, 26)
        Me.lycitemSearchCust.Text = "Search Supplier"
        Me.LayoutControlGroup3.AddItem(Me.lycitemSearchCust)
        Me.lycItemBtnASearch.Control = Me.cmdASearch
        Me.lycItemBtnASearch.Location = New System.Drawing.Point(0, 78)
        Me.lycItemBtnASearch.Size = New System.Drawing.Size(120, 26)
        Me.lycItemBtnASearch.TextVisible = False
        Me.LayoutControlGroup3.AddItem(Me.lycItemBtnASearch)
        Me.lycItembtnSearch.Control = Me.cmdSearch
        Me.lycItembtnSearch.Location = New System.Drawing.Point(120, 78)
        Me.lycItembtnSearch.Size = New System.Drawing.Size(120, 26)
        Me.lycItembtnSearch.TextVisible = False
        Me.LayoutControlGroup3.AddItem(Me.lycItembtnSearch)
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(240, 104)
        '
        ' lycListing
        '
        Me.lycListing.Root = Me.LayoutControlGroup7
        Me.lycListing.Name = "lycListing"
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.TextVisible = False
        Me.lycItemGridTxnList.Control = Me.gcTxnList
        Me.lycItemGridTxnList.Location = New System.Drawing.Point(0, 0)
        Me.lycItemGridTxnList.Size = New System.Drawing.Size(240, 220)
        Me.lycItemGridTxnList.TextVisible = False
        Me.LayoutControlGroup7.AddItem(Me.lycItemGridTxnList)
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(240, 220)
        '
        ' lycMain
        '
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.lycMain.Name = "lycMain"
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.TextVisible = False
        Me.LayoutControlItem24.Control = Me.txtBalance
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem24.Text = "Balance"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem24)
        Me.LayoutControlItem4.Control = Me.txtCredit
        Me.LayoutControlItem4.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem4.Text = "Credit"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem4)
        Me.LayoutControlItem13.Control = Me.glkPaymentNo
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem13.Text = "Payment No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem13)
        Me.lycBankName.Control = Me.glkBankName
        Me.lycBankName.Location = New System.Drawing.Point(380, 26)
        Me.lycBankName.Size = New System.Drawing.Size(380, 26)
        Me.lycBankName.Text = "Bank Name"
        Me.LayoutControlGroup1.AddItem(Me.lycBankName)
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(0, 52)
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAttachment)
        Me.LayoutControlItem42.Control = Me.dtpReserveCol9
        Me.LayoutControlItem42.Location = New System.Drawing.Point(380, 52)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem42.Text = "Reserve Col9"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem42)
        Me.lycItemSpinEdit4.Control = Me.spnReserveCol14
        Me.lycItemSpinEdit4.Location = New System.Drawing.Point(0, 78)
        Me.lycItemSpinEdit4.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit4.Text = "Reserve Col14"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit4)
        Me.lycItemSpinEdit3.Control = Me.spnReserveCol13
        Me.lycItemSpinEdit3.Location = New System.Drawing.Point(380, 78)
        Me.lycItemSpinEdit3.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit3.Text = "Reserve Col13"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit3)
        Me.LayoutControlItem12.Control = Me.glkPaymentType
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem12.Text = "Payment Type"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem12)
        Me.LayoutControlItem7.Control = Me.txtPayAmt
        Me.LayoutControlItem7.Location = New System.Drawing.Point(380, 104)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem7.Text = "Pay Amt"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem7)
        Me.lycChequeRefNo.Control = Me.txtChequeRefNo
        Me.lycChequeRefNo.Location = New System.Drawing.Point(0, 130)
        Me.lycChequeRefNo.Size = New System.Drawing.Size(380, 26)
        Me.lycChequeRefNo.Text = "Cheque Ref No"
        Me.LayoutControlGroup1.AddItem(Me.lycChequeRefNo)
        Me.lycVoucherNo.Control = Me.txtVoucherNo
        Me.lycVoucherNo.Location = New System.Drawing.Point(380, 130)
        Me.lycVoucherNo.Size = New System.Drawing.Size(380, 26)
        Me.lycVoucherNo.Text = "Voucher No"
        Me.LayoutControlGroup1.AddItem(Me.lycVoucherNo)
        Me.lycCurrency.Control = Me.glkCurrency
        Me.lycCurrency.Location = New System.Drawing.Point(0, 156)
        Me.lycCurrency.Size = New System.Drawing.Size(380, 26)
        Me.lycCurrency.Text = "Currency"
        Me.LayoutControlGroup1.AddItem(Me.lycCurrency)
        Me.LayoutControlItem14.Control = Me.txtTxnNo
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem14.Text = "Txn No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem14)
        Me.LayoutControlItem27.Control = Me.txtRevision
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem27.Text = "Revision"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem27)
        Me.LayoutControlItem26.Control = Me.txtFaxNo
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 182)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem26.Text = "Fax No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem26)
        Me.LayoutControlItem36.Control = Me.lblLine
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem36.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem36)
        Me.LayoutControlItem29.Control = Me.txtTotalBillAmount
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 208)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem29.Text = "Total Bill Amount"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem29)
        Me.LayoutControlItem6.Control = Me.dtTxnDate
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem6.Text = "Txn Date"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem6)
        Me.LayoutControlItem23.Control = Me.txtStatus
        Me.LayoutControlItem23.Location = New System.Drawing.Point(380, 234)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem23.Text = "Status"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem23)
        Me.LayoutControlItem25.Control = Me.txtSuppTelNo
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem25.Text = "Supp Tel No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem25)
        Me.lycR12.Control = Me.spnReserveCol12
        Me.lycR12.Location = New System.Drawing.Point(380, 260)
        Me.lycR12.Size = New System.Drawing.Size(380, 26)
        Me.lycR12.Text = "Reserve Col12"
        Me.LayoutControlGroup1.AddItem(Me.lycR12)
        Me.LayoutControlItem9.Control = Me.spnReserveCol11
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem9.Text = "Reserve Col11"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem9)
        Me.LayoutControlItem5.Control = Me.dtpReserveCol10
        Me.LayoutControlItem5.Location = New System.Drawing.Point(380, 286)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem5.Text = "Reserve Col10"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem5)
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(0, 312)
        Me.lycR8.Size = New System.Drawing.Size(380, 26)
        Me.lycR8.Text = "Reserve Col8"
        Me.LayoutControlGroup1.AddItem(Me.lycR8)
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(380, 312)
        Me.lycR7.Size = New System.Drawing.Size(380, 26)
        Me.lycR7.Text = "Reserve Col7"
        Me.LayoutControlGroup1.AddItem(Me.lycR7)
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(0, 338)
        Me.lycR6.Size = New System.Drawing.Size(380, 26)
        Me.lycR6.Text = "Reserve Col6"
        Me.LayoutControlGroup1.AddItem(Me.lycR6)
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(380, 338)
        Me.lycR5.Size = New System.Drawing.Size(380, 26)
        Me.lycR5.Text = "Reserve Col5"
        Me.LayoutControlGroup1.AddItem(Me.lycR5)
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(0, 364)
        Me.lycR4.Size = New System.Drawing.Size(380, 26)
        Me.lycR4.Text = "Reserve Col4"
        Me.LayoutControlGroup1.AddItem(Me.lycR4)
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(380, 364)
        Me.lycR3.Size = New System.Drawing.Size(380, 26)
        Me.lycR3.Text = "Reserve Col3"
        Me.LayoutControlGroup1.AddItem(Me.lycR3)
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(0, 390)
        Me.lycR2.Size = New System.Drawing.Size(380, 26)
        Me.lycR2.Text = "Reserve Col2"
        Me.LayoutControlGroup1.AddItem(Me.lycR2)
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(380, 390)
        Me.lycR1.Size = New System.Drawing.Size(380, 26)
        Me.lycR1.Text = "Reserve Col1"
        Me.LayoutControlGroup1.AddItem(Me.lycR1)
        Me.lycPayAmount.Control = Me.txtPayAmount
        Me.lycPayAmount.Location = New System.Drawing.Point(0, 416)
        Me.lycPayAmount.Size = New System.Drawing.Size(380, 26)
        Me.lycPayAmount.Text = "Pay Amount"
        Me.LayoutControlGroup1.AddItem(Me.lycPayAmount)
        Me.LayoutControlItem43.Control = Me.cboAttentionTo
        Me.LayoutControlItem43.Location = New System.Drawing.Point(380, 416)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem43.Text = "Attention To"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem43)
        Me.LayoutControlItem2.Control = Me.glkSupplier
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 442)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem2.Text = "Supplier"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem2)
        Me.LayoutControlItem11.Control = Me.MemoReserveCol15
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 468)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem11.Text = "Reserve Col15"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem11)
        Me.LayoutControlItem3.Control = Me.MemoRemark
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 528)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem3.Text = "Remark"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem3)
        Me.LayoutControlItem8.Control = Me.MemoAddress
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 588)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem8.Text = "Address"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem8)
        Me.LayoutControlItem10.Control = Me.gc
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 648)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(760, 220)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem10)
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(0, 868)
        Me.lycEditDoc.Size = New System.Drawing.Size(95, 26)
        Me.lycEditDoc.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycEditDoc)
        Me.LayoutControlItem16.Control = Me.cmdClear
        Me.LayoutControlItem16.Location = New System.Drawing.Point(95, 868)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem16)
        Me.LayoutControlItem17.Control = Me.cmdAutoFill
        Me.LayoutControlItem17.Location = New System.Drawing.Point(190, 868)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem17)
        Me.LayoutControlItem19.Control = Me.cmdEditColName
        Me.LayoutControlItem19.Location = New System.Drawing.Point(285, 868)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem19)
        Me.LayoutControlItem15.Control = Me.cmdConfirm
        Me.LayoutControlItem15.Location = New System.Drawing.Point(380, 868)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem15.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem15)
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdVoid, .Name = "lcicmdVoid", .Location = New System.Drawing.Point(475, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdSave, .Name = "lcicmdSave", .Location = New System.Drawing.Point(570, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdSupplierFil, .Name = "lcicmdSupplierFil", .Location = New System.Drawing.Point(665, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdClose, .Name = "lcicmdClose", .Location = New System.Drawing.Point(0, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdShowCustForm, .Name = "lcicmdShowCustForm", .Location = New System.Drawing.Point(95, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdPrint, .Name = "lcicmdPrint", .Location = New System.Drawing.Point(190, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(760, 920)
        '
        ' sccQuotation: the search fields over the list of documents
        '
        Me.sccQuotation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccQuotation.Horizontal = False
        Me.sccQuotation.SplitterPosition = 114
        Me.lycSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycListing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sccQuotation.Panel1.Controls.Add(Me.lycSearch)
        Me.sccQuotation.Panel2.Controls.Add(Me.lycListing)
        '
        ' DockPanelSearch: docked left by DockManager1
        '
        Me.DockPanel1_Container.Controls.Add(Me.sccQuotation)
        Me.DockPanelSearch.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanelSearch.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanelSearch.Name = "DockPanelSearch"
        Me.DockPanelSearch.Text = "Search"
        Me.DockPanelSearch.Width = 260
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.RootPanels.Add(Me.DockPanelSearch)
        Me.DockManager1.Form = Me
        '
        ' lycMain: the document
        '
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        '
        ' XtraFrmPurchasePayment
        '
        Me.ClientSize = New System.Drawing.Size(1040, 940)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmPurchasePayment"
        ' the form's handlers that name no Handles clause
        AddHandler Me.Load, AddressOf Me.XtraFrmPurchasePayment_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmSalesReturn_FormClosing
        Me.ResumeLayout(False)
    End Sub

End Class

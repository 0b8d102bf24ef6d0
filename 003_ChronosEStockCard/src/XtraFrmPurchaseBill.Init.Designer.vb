Partial Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ' The designer code: the controls the pieces declare, in a plain layout (search and list in the
    ' docked search panel, the document in lycMain).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton()
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.glkSupplier = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gc = New DevExpress.XtraGrid.GridControl()
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcLineTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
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
        Me.lycBalanceBill = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycSuppName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycContactPerson = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lycTelNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lycCurrency = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycStatus = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycTxnDate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycAddressTo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycBillAmount = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycShipToSame = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycFaxNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycRevision = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycBillNo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcSuppInvoiceNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSuppDoNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController()
        Me.glkBillNo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAddInfo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl()
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTSONO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemGridTxnList = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcLocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcfromCurr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcToCurr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.glkPaymentTerm = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcPONo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.txtPaidAmount = New DevExpress.XtraEditors.TextEdit()
        Me.lycPaidAmount = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TxtBalance = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcInvoiceDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.txtCreatedBy = New DevExpress.XtraEditors.TextEdit()
        Me.lycCreatedBy = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.gcInvoiceAmount = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLine = New DevExpress.XtraEditors.LabelControl()
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.glkPO = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit()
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
        Me.txtBillAmount = New DevExpress.XtraEditors.TextEdit()
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.SuspendLayout()
        '
        ' Grids, their views and columns
        '
        Me.gc.MainView = Me.gv
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcMoreDesc, Me.gcDelete, Me.gcLineTotal, Me.gcSuppInvoiceNo, Me.gcSuppDoNo, Me.gcLocalLineTotal, Me.gcfromCurr, Me.gcToCurr, Me.gcRatio, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcPONo, Me.gcInvoiceDate, Me.gcInvoiceAmount})
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepMoreDesc, Me.RepcmdDelete, Me.Repcheck})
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
        Me.gcLineTotal.FieldName = "LineTotal"
        Me.gcLineTotal.Caption = "Line Total"
        Me.gcLineTotal.Visible = True
        Me.gcLineTotal.VisibleIndex = 2
        Me.gcLineTotal.ColumnEdit = Me.Repcheck
        Me.gcSuppInvoiceNo.FieldName = "SuppInvoice"
        Me.gcSuppInvoiceNo.Caption = "Supp Invoice No"
        Me.gcSuppInvoiceNo.Visible = True
        Me.gcSuppInvoiceNo.VisibleIndex = 3
        Me.gcSuppDoNo.FieldName = "DOCode"
        Me.gcSuppDoNo.Caption = "Supp Do No"
        Me.gcSuppDoNo.Visible = True
        Me.gcSuppDoNo.VisibleIndex = 4
        Me.gcLocalLineTotal.FieldName = "LocalLineTotal"
        Me.gcLocalLineTotal.Caption = "Local Line Total"
        Me.gcLocalLineTotal.Visible = True
        Me.gcLocalLineTotal.VisibleIndex = 5
        Me.gcfromCurr.FieldName = "fromCurr"
        Me.gcfromCurr.Caption = "from Curr"
        Me.gcfromCurr.Visible = True
        Me.gcfromCurr.VisibleIndex = 6
        Me.gcToCurr.FieldName = "ToCurr"
        Me.gcToCurr.Caption = "To Curr"
        Me.gcToCurr.Visible = True
        Me.gcToCurr.VisibleIndex = 7
        Me.gcRatio.FieldName = "CurrRatio"
        Me.gcRatio.Caption = "Ratio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 8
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
        Me.gcPONo.FieldName = "PONo"
        Me.gcPONo.Caption = "PO No"
        Me.gcPONo.Visible = True
        Me.gcPONo.VisibleIndex = 14
        Me.gcInvoiceDate.FieldName = "SuppInvoiceDate"
        Me.gcInvoiceDate.Caption = "Invoice Date"
        Me.gcInvoiceDate.Visible = True
        Me.gcInvoiceDate.VisibleIndex = 15
        Me.gcInvoiceAmount.FieldName = "SuppInvoiceAmt"
        Me.gcInvoiceAmount.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
        Me.gcInvoiceAmount.Caption = "Invoice Amount"
        Me.gcInvoiceAmount.Visible = True
        Me.gcInvoiceAmount.VisibleIndex = 16
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.gcTxnNo.FieldName = "TxnNo"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.FieldName = "PONO"
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.FieldName = "Status"
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.FieldName = "TxnDate"
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.FieldName = "RevTxnNo"
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        Me.gcRevTxnNo.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.glkSupplier.Properties.View = Me.GridLookUpEdit1View
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.glkBillNo.Properties.View = Me.GridView2
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkPaymentTerm.Properties.View = Me.GridView6
        Me.glkSearchSupplier.Properties.View = Me.GridView4
        Me.glkPO.Properties.View = Me.GridView1
        Me.cmdEditDoc.Text = "Edit Doc"
        Me.cmdPrint.Text = "Print"
        Me.cmdClear.Text = "Clear"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Text = "Search"
        Me.ChkShipSameBill.Text = "Ship Same Bill"
        Me.ChkShipSameBill.Properties.Caption = "Ship Same Bill"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Text = "Void"
        Me.cmdSave.Text = "Save"
        Me.cmdSupplierFil.Text = "Supplier Fil"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Text = "Show Cust Form"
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
        Me.LayoutControlItem24.Control = Me.glkSupplier
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem24.Text = "Supplier"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem24)
        Me.lycBillNo.Control = Me.glkBillNo
        Me.lycBillNo.Location = New System.Drawing.Point(380, 0)
        Me.lycBillNo.Size = New System.Drawing.Size(380, 26)
        Me.lycBillNo.Text = "Bill No"
        Me.LayoutControlGroup1.AddItem(Me.lycBillNo)
        Me.lycItemHyperLinkAddInfo.Control = Me.HyperLinkAddMoreInfo
        Me.lycItemHyperLinkAddInfo.Location = New System.Drawing.Point(0, 26)
        Me.lycItemHyperLinkAddInfo.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAddInfo.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAddInfo)
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(380, 26)
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAttachment)
        Me.LayoutControlItem4.Control = Me.dtpReserveCol9
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem4.Text = "Reserve Col9"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem4)
        Me.lycItemSpinEdit4.Control = Me.spnReserveCol14
        Me.lycItemSpinEdit4.Location = New System.Drawing.Point(380, 52)
        Me.lycItemSpinEdit4.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit4.Text = "Reserve Col14"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit4)
        Me.lycItemSpinEdit3.Control = Me.spnReserveCol13
        Me.lycItemSpinEdit3.Location = New System.Drawing.Point(0, 78)
        Me.lycItemSpinEdit3.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit3.Text = "Reserve Col13"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit3)
        Me.lycItemPaymentTerm.Control = Me.glkPaymentTerm
        Me.lycItemPaymentTerm.Location = New System.Drawing.Point(380, 78)
        Me.lycItemPaymentTerm.Size = New System.Drawing.Size(380, 26)
        Me.lycItemPaymentTerm.Text = "Payment Term"
        Me.LayoutControlGroup1.AddItem(Me.lycItemPaymentTerm)
        Me.lycPaidAmount.Control = Me.txtPaidAmount
        Me.lycPaidAmount.Location = New System.Drawing.Point(0, 104)
        Me.lycPaidAmount.Size = New System.Drawing.Size(380, 26)
        Me.lycPaidAmount.Text = "Paid Amount"
        Me.LayoutControlGroup1.AddItem(Me.lycPaidAmount)
        Me.LayoutControlItem42.Control = Me.TxtBalance
        Me.LayoutControlItem42.Location = New System.Drawing.Point(380, 104)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem42.Text = "Balance"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem42)
        Me.lycCreatedBy.Control = Me.txtCreatedBy
        Me.lycCreatedBy.Location = New System.Drawing.Point(0, 130)
        Me.lycCreatedBy.Size = New System.Drawing.Size(380, 26)
        Me.lycCreatedBy.Text = "Created By"
        Me.LayoutControlGroup1.AddItem(Me.lycCreatedBy)
        Me.LayoutControlItem12.Control = Me.txtTxnNo
        Me.LayoutControlItem12.Location = New System.Drawing.Point(380, 130)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem12.Text = "Txn No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem12)
        Me.lycRevision.Control = Me.txtRevision
        Me.lycRevision.Location = New System.Drawing.Point(0, 156)
        Me.lycRevision.Size = New System.Drawing.Size(380, 26)
        Me.lycRevision.Text = "Revision"
        Me.LayoutControlGroup1.AddItem(Me.lycRevision)
        Me.lycFaxNo.Control = Me.txtFaxNo
        Me.lycFaxNo.Location = New System.Drawing.Point(380, 156)
        Me.lycFaxNo.Size = New System.Drawing.Size(380, 26)
        Me.lycFaxNo.Text = "Fax No"
        Me.LayoutControlGroup1.AddItem(Me.lycFaxNo)
        Me.LayoutControlItem7.Control = Me.ChkShipSameBill
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem7)
        Me.LayoutControlItem6.Control = Me.LabelControl4
        Me.LayoutControlItem6.Location = New System.Drawing.Point(380, 182)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem6)
        Me.LayoutControlItem23.Control = Me.lblLine
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem23.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem23)
        Me.LayoutControlItem9.Control = Me.glkPO
        Me.LayoutControlItem9.Location = New System.Drawing.Point(380, 208)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem9.Text = "PO"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem9)
        Me.lycTxnDate.Control = Me.dtTxnDate
        Me.lycTxnDate.Location = New System.Drawing.Point(0, 234)
        Me.lycTxnDate.Size = New System.Drawing.Size(380, 26)
        Me.lycTxnDate.Text = "Txn Date"
        Me.LayoutControlGroup1.AddItem(Me.lycTxnDate)
        Me.lycStatus.Control = Me.txtStatus
        Me.lycStatus.Location = New System.Drawing.Point(380, 234)
        Me.lycStatus.Size = New System.Drawing.Size(380, 26)
        Me.lycStatus.Text = "Status"
        Me.LayoutControlGroup1.AddItem(Me.lycStatus)
        Me.lycCurrency.Control = Me.glkCurrency
        Me.lycCurrency.Location = New System.Drawing.Point(0, 260)
        Me.lycCurrency.Size = New System.Drawing.Size(380, 26)
        Me.lycCurrency.Text = "Currency"
        Me.LayoutControlGroup1.AddItem(Me.lycCurrency)
        Me.lycTelNo.Control = Me.txtSuppTelNo
        Me.lycTelNo.Location = New System.Drawing.Point(380, 260)
        Me.lycTelNo.Size = New System.Drawing.Size(380, 26)
        Me.lycTelNo.Text = "Supp Tel No"
        Me.LayoutControlGroup1.AddItem(Me.lycTelNo)
        Me.lycR12.Control = Me.spnReserveCol12
        Me.lycR12.Location = New System.Drawing.Point(0, 286)
        Me.lycR12.Size = New System.Drawing.Size(380, 26)
        Me.lycR12.Text = "Reserve Col12"
        Me.LayoutControlGroup1.AddItem(Me.lycR12)
        Me.LayoutControlItem5.Control = Me.spnReserveCol11
        Me.LayoutControlItem5.Location = New System.Drawing.Point(380, 286)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem5.Text = "Reserve Col11"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem5)
        Me.LayoutControlItem37.Control = Me.dtpReserveCol10
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem37.Text = "Reserve Col10"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem37)
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(380, 312)
        Me.lycR8.Size = New System.Drawing.Size(380, 26)
        Me.lycR8.Text = "Reserve Col8"
        Me.LayoutControlGroup1.AddItem(Me.lycR8)
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(0, 338)
        Me.lycR7.Size = New System.Drawing.Size(380, 26)
        Me.lycR7.Text = "Reserve Col7"
        Me.LayoutControlGroup1.AddItem(Me.lycR7)
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(380, 338)
        Me.lycR6.Size = New System.Drawing.Size(380, 26)
        Me.lycR6.Text = "Reserve Col6"
        Me.LayoutControlGroup1.AddItem(Me.lycR6)
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(0, 364)
        Me.lycR5.Size = New System.Drawing.Size(380, 26)
        Me.lycR5.Text = "Reserve Col5"
        Me.LayoutControlGroup1.AddItem(Me.lycR5)
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(380, 364)
        Me.lycR4.Size = New System.Drawing.Size(380, 26)
        Me.lycR4.Text = "Reserve Col4"
        Me.LayoutControlGroup1.AddItem(Me.lycR4)
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(0, 390)
        Me.lycR3.Size = New System.Drawing.Size(380, 26)
        Me.lycR3.Text = "Reserve Col3"
        Me.LayoutControlGroup1.AddItem(Me.lycR3)
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(380, 390)
        Me.lycR2.Size = New System.Drawing.Size(380, 26)
        Me.lycR2.Text = "Reserve Col2"
        Me.LayoutControlGroup1.AddItem(Me.lycR2)
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(0, 416)
        Me.lycR1.Size = New System.Drawing.Size(380, 26)
        Me.lycR1.Text = "Reserve Col1"
        Me.LayoutControlGroup1.AddItem(Me.lycR1)
        Me.lycBillAmount.Control = Me.txtBillAmount
        Me.lycBillAmount.Location = New System.Drawing.Point(380, 416)
        Me.lycBillAmount.Size = New System.Drawing.Size(380, 26)
        Me.lycBillAmount.Text = "Bill Amount"
        Me.LayoutControlGroup1.AddItem(Me.lycBillAmount)
        Me.LayoutControlItem43.Control = Me.cboAttentionTo
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 442)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem43.Text = "Attention To"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem43)
        Me.LayoutControlItem44.Control = Me.gc
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 468)
        Me.LayoutControlItem44.Size = New System.Drawing.Size(760, 220)
        Me.LayoutControlItem44.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem44)
        Me.LayoutControlItem16.Control = Me.MemoReserveCol15
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 688)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem16.Text = "Reserve Col15"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem16)
        Me.LayoutControlItem17.Control = Me.MemoRemark
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 748)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem17.Text = "Remark"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem17)
        Me.lycAddressTo.Control = Me.MemoAddress
        Me.lycAddressTo.Location = New System.Drawing.Point(0, 808)
        Me.lycAddressTo.Size = New System.Drawing.Size(760, 60)
        Me.lycAddressTo.Text = "Address"
        Me.LayoutControlGroup1.AddItem(Me.lycAddressTo)
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(0, 868)
        Me.lycEditDoc.Size = New System.Drawing.Size(95, 26)
        Me.lycEditDoc.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycEditDoc)
        Me.LayoutControlItem19.Control = Me.cmdPrint
        Me.LayoutControlItem19.Location = New System.Drawing.Point(95, 868)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem19)
        Me.LayoutControlItem10.Control = Me.cmdClear
        Me.LayoutControlItem10.Location = New System.Drawing.Point(190, 868)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem10)
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdEditColName, .Name = "lcicmdEditColName", .Location = New System.Drawing.Point(285, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdConfirm, .Name = "lcicmdConfirm", .Location = New System.Drawing.Point(380, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdVoid, .Name = "lcicmdVoid", .Location = New System.Drawing.Point(475, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdSave, .Name = "lcicmdSave", .Location = New System.Drawing.Point(570, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdSupplierFil, .Name = "lcicmdSupplierFil", .Location = New System.Drawing.Point(665, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdClose, .Name = "lcicmdClose", .Location = New System.Drawing.Point(0, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdShowCustForm, .Name = "lcicmdShowCustForm", .Location = New System.Drawing.Point(95, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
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
        ' XtraFrmPurchaseBill
        '
        Me.ClientSize = New System.Drawing.Size(1040, 940)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmPurchaseBill"
        ' the form's handlers that name no Handles clause
        AddHandler Me.Load, AddressOf Me.XtraFrmPurchaseBill_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmPurchaseBill_Closing
        Me.ResumeLayout(False)
    End Sub

End Class

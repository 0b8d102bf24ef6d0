Partial Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ' The designer code: the controls the pieces declare, in a plain layout (search and list in the
    ' docked search panel, the document in lycMain).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcLocalLineTotal = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRatio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcFromCurrency = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcToCurrency = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemCostCenter = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemShippingMethod = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lcyItemShip = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkTaxScheme = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemTxnScheme = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkPONo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemPurchaseOrder = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dtpReserveCol10 = New DevExpress.XtraEditors.DateEdit()
        Me.lycItemDateEdit2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit()
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit()
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemMemoReserver15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController()
        Me.cmdLoadPOExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.lycImportPOExcel = New DevExpress.XtraLayout.LayoutControlItem()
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
        Me.txtNetAmount = New DevExpress.XtraEditors.TextEdit()
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.glkSupplier = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gc = New DevExpress.XtraGrid.GridControl()
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gcItem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemPrice = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycSuppName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LycPaymentTerm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycNetAmount = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem46 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcSuppPartNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReceivedQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lycItemSearchBy = New DevExpress.XtraLayout.LayoutControlItem()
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
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAddInfo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkShipTerm = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glkShipMethod = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.glkCostCenter = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.DockPanelSearch = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton()
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLine = New DevExpress.XtraEditors.LabelControl()
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.dtpReqDelivery = New DevExpress.XtraEditors.DateEdit()
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDup = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton()
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtPoNo = New DevExpress.XtraEditors.TextEdit()
        Me.MemoAddress = New DevExpress.XtraEditors.MemoEdit()
        Me.txtSuppTelNo = New DevExpress.XtraEditors.TextEdit()
        Me.glkPaymentTerm = New DevExpress.XtraEditors.LookUpEdit()
        Me.spnReserveCol12 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnReserveCol11 = New DevExpress.XtraEditors.SpinEdit()
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit()
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit()
        Me.SuspendLayout()
        '
        ' Grids, their views and columns
        '
        Me.gc.MainView = Me.gv
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcIdx, Me.gcLocalLineTotal, Me.gcRatio, Me.gcFromCurrency, Me.gcToCurrency, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcMoreDesc, Me.gcDelete, Me.gcItem, Me.gcItemDesc, Me.gcItemUOM, Me.gcQty, Me.gcItemPrice, Me.gcLineTotal, Me.gcSuppPartNo, Me.gcReceivedQty, Me.GridColumn18})
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepMoreDesc, Me.RepcmdDelete, Me.Repcheck})
        Me.gcIdx.FieldName = "Idx"
        Me.gcIdx.Caption = "Idx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 0
        Me.gcLocalLineTotal.FieldName = "LocalLineTotal"
        Me.gcLocalLineTotal.Caption = "Local Line Total"
        Me.gcLocalLineTotal.Visible = True
        Me.gcLocalLineTotal.VisibleIndex = 1
        Me.gcRatio.FieldName = "CurrRatio"
        Me.gcRatio.Caption = "Ratio"
        Me.gcRatio.Visible = True
        Me.gcRatio.VisibleIndex = 2
        Me.gcFromCurrency.FieldName = "FromCurr"
        Me.gcFromCurrency.Caption = "From Currency"
        Me.gcFromCurrency.Visible = True
        Me.gcFromCurrency.VisibleIndex = 3
        Me.gcToCurrency.FieldName = "ToCurr"
        Me.gcToCurrency.Caption = "To Currency"
        Me.gcToCurrency.Visible = True
        Me.gcToCurrency.VisibleIndex = 4
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 5
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 6
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 7
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 8
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 9
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 10
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcDelete.FieldName = "Delete"
        Me.gcDelete.Caption = "Delete"
        Me.gcDelete.Visible = True
        Me.gcDelete.VisibleIndex = 11
        Me.gcDelete.ColumnEdit = Me.RepcmdDelete
        Me.gcItem.FieldName = "ItemCode"
        Me.gcItem.Caption = "Item"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 12
        Me.gcItemDesc.FieldName = "Description"
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 13
        Me.gcItemUOM.FieldName = "ItemUOM"
        Me.gcItemUOM.Caption = "Item UOM"
        Me.gcItemUOM.Visible = True
        Me.gcItemUOM.VisibleIndex = 14
        Me.gcQty.FieldName = "Qty"
        Me.gcQty.Caption = "Qty"
        Me.gcQty.Visible = True
        Me.gcQty.VisibleIndex = 15
        Me.gcItemPrice.FieldName = "ItemPrice"
        Me.gcItemPrice.Caption = "Item Price"
        Me.gcItemPrice.Visible = True
        Me.gcItemPrice.VisibleIndex = 16
        Me.gcLineTotal.FieldName = "LineTotal"
        Me.gcLineTotal.Caption = "Line Total"
        Me.gcLineTotal.Visible = True
        Me.gcLineTotal.VisibleIndex = 17
        Me.gcLineTotal.ColumnEdit = Me.Repcheck
        Me.gcSuppPartNo.FieldName = "SuppItemCode"
        Me.gcSuppPartNo.Caption = "Supp Part No"
        Me.gcSuppPartNo.Visible = True
        Me.gcSuppPartNo.VisibleIndex = 18
        Me.gcReceivedQty.FieldName = "ReceivedQty"
        Me.gcReceivedQty.Caption = "Received Qty"
        Me.gcReceivedQty.Visible = True
        Me.gcReceivedQty.VisibleIndex = 19
        Me.GridColumn18.FieldName = "GridColumn18"
        Me.GridColumn18.Caption = "Grid Column18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 20
        ' the order list's fields as CreateLHSGridTableStyle and GetPurchaseDetail name them
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo,
            New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "PoDesc"}, New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "PoDetailKey"},
            New DevExpress.XtraGrid.Columns.GridColumn With {.FieldName = "PoDetailID"}})
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.gcTxnNo.FieldName = "TxnNo"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.FieldName = "Supplier"
        Me.gcTSONO.Caption = "Supplier"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.FieldName = "Description"
        Me.gcStatus.Caption = "Description"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.FieldName = "TxnDate"
        Me.gcTxnDateTime.Caption = "Txn Date"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.FieldName = "Amount"
        Me.gcRevTxnNo.Caption = "Amount"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        Me.glkTaxScheme.Properties.View = Me.GridView8
        Me.glkPONo.Properties.View = Me.GridLookUpEdit2View
        Me.glkSupplier.Properties.View = Me.GridLookUpEdit1View
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkShipTerm.Properties.View = Me.GridView6
        Me.glkShipMethod.Properties.View = Me.GridView3
        Me.glkCostCenter.Properties.View = Me.GridView2
        Me.glkSearchSupplier.Properties.View = Me.GridView4
        Me.glkServices.Properties.View = Me.GridView5
        Me.glkItem.Properties.View = Me.GridView1
        Me.cmdLoadPOExcel.Text = "Load PO Excel"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Text = "Void"
        Me.cmdSave.Text = "Save"
        Me.cmdSupplierFil.Text = "Supplier Fil"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Text = "Show Cust Form"
        Me.cmdPrint.Text = "Print"
        Me.cmdClear.Text = "Clear"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Text = "Search"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.ChkShipSameBill.Text = "Ship Same Bill"
        Me.ChkShipSameBill.Properties.Caption = "Ship Same Bill"
        Me.cmdConvertTo.Text = "Convert To"
        Me.cmdDup.Text = "Dup"
        Me.cmdMultipleItem.Text = "Multiple Item"
        '
        ' lycSearch
        '
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Me.lycSearch.Name = "lycSearch"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.TextVisible = False
        Me.lycItemSearchBy.Control = Me.cmbSearchBy
        Me.lycItemSearchBy.Location = New System.Drawing.Point(0, 0)
        Me.lycItemSearchBy.Size = New System.Drawing.Size(240, 26)
        Me.lycItemSearchBy.Text = "Search By"
        Me.LayoutControlGroup3.AddItem(Me.lycItemSearchBy)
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
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(0, 0)
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAttachment)
        Me.lycItemTxnScheme.Control = Me.glkTaxScheme
        Me.lycItemTxnScheme.Location = New System.Drawing.Point(380, 0)
        Me.lycItemTxnScheme.Size = New System.Drawing.Size(380, 26)
        Me.lycItemTxnScheme.Text = "Tax Scheme"
        Me.LayoutControlGroup1.AddItem(Me.lycItemTxnScheme)
        Me.lycItemPurchaseOrder.Control = Me.glkPONo
        Me.lycItemPurchaseOrder.Location = New System.Drawing.Point(0, 26)
        Me.lycItemPurchaseOrder.Size = New System.Drawing.Size(380, 26)
        Me.lycItemPurchaseOrder.Text = "PO No"
        Me.LayoutControlGroup1.AddItem(Me.lycItemPurchaseOrder)
        Me.lycItemDateEdit2.Control = Me.dtpReserveCol10
        Me.lycItemDateEdit2.Location = New System.Drawing.Point(380, 26)
        Me.lycItemDateEdit2.Size = New System.Drawing.Size(380, 26)
        Me.lycItemDateEdit2.Text = "Reserve Col10"
        Me.LayoutControlGroup1.AddItem(Me.lycItemDateEdit2)
        Me.lycItemSpinEdit4.Control = Me.spnReserveCol14
        Me.lycItemSpinEdit4.Location = New System.Drawing.Point(0, 52)
        Me.lycItemSpinEdit4.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit4.Text = "Reserve Col14"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit4)
        Me.lycItemSpinEdit3.Control = Me.spnReserveCol13
        Me.lycItemSpinEdit3.Location = New System.Drawing.Point(380, 52)
        Me.lycItemSpinEdit3.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit3.Text = "Reserve Col13"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit3)
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(0, 78)
        Me.lycR4.Size = New System.Drawing.Size(380, 26)
        Me.lycR4.Text = "Reserve Col4"
        Me.LayoutControlGroup1.AddItem(Me.lycR4)
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(380, 78)
        Me.lycR3.Size = New System.Drawing.Size(380, 26)
        Me.lycR3.Text = "Reserve Col3"
        Me.LayoutControlGroup1.AddItem(Me.lycR3)
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(0, 104)
        Me.lycR2.Size = New System.Drawing.Size(380, 26)
        Me.lycR2.Text = "Reserve Col2"
        Me.LayoutControlGroup1.AddItem(Me.lycR2)
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(380, 104)
        Me.lycR1.Size = New System.Drawing.Size(380, 26)
        Me.lycR1.Text = "Reserve Col1"
        Me.LayoutControlGroup1.AddItem(Me.lycR1)
        Me.lycNetAmount.Control = Me.txtNetAmount
        Me.lycNetAmount.Location = New System.Drawing.Point(0, 130)
        Me.lycNetAmount.Size = New System.Drawing.Size(380, 26)
        Me.lycNetAmount.Text = "Net Amount"
        Me.LayoutControlGroup1.AddItem(Me.lycNetAmount)
        Me.LayoutControlItem1.Control = Me.cboAttentionTo
        Me.LayoutControlItem1.Location = New System.Drawing.Point(380, 130)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem1.Text = "Attention To"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem1)
        Me.LayoutControlItem24.Control = Me.glkSupplier
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem24.Text = "Supplier"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem24)
        Me.lycItemHyperLinkAddInfo.Control = Me.HyperLinkAddMoreInfo
        Me.lycItemHyperLinkAddInfo.Location = New System.Drawing.Point(380, 156)
        Me.lycItemHyperLinkAddInfo.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAddInfo.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAddInfo)
        Me.lcyItemShip.Control = Me.glkShipTerm
        Me.lcyItemShip.Location = New System.Drawing.Point(0, 182)
        Me.lcyItemShip.Size = New System.Drawing.Size(380, 26)
        Me.lcyItemShip.Text = "Ship Term"
        Me.LayoutControlGroup1.AddItem(Me.lcyItemShip)
        Me.lycItemShippingMethod.Control = Me.glkShipMethod
        Me.lycItemShippingMethod.Location = New System.Drawing.Point(380, 182)
        Me.lycItemShippingMethod.Size = New System.Drawing.Size(380, 26)
        Me.lycItemShippingMethod.Text = "Ship Method"
        Me.LayoutControlGroup1.AddItem(Me.lycItemShippingMethod)
        Me.lycItemCostCenter.Control = Me.glkCostCenter
        Me.lycItemCostCenter.Location = New System.Drawing.Point(0, 208)
        Me.lycItemCostCenter.Size = New System.Drawing.Size(380, 26)
        Me.lycItemCostCenter.Text = "Cost Center"
        Me.LayoutControlGroup1.AddItem(Me.lycItemCostCenter)
        Me.LayoutControlItem4.Control = Me.txtRevision
        Me.LayoutControlItem4.Location = New System.Drawing.Point(380, 208)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem4.Text = "Revision"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem4)
        Me.LayoutControlItem13.Control = Me.txtFaxNo
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem13.Text = "Fax No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem13)
        Me.LayoutControlItem42.Control = Me.ChkShipSameBill
        Me.LayoutControlItem42.Location = New System.Drawing.Point(380, 234)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem42.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem42)
        Me.LayoutControlItem12.Control = Me.LabelControl4
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem12.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem12)
        Me.LayoutControlItem39.Control = Me.lblLine
        Me.LayoutControlItem39.Location = New System.Drawing.Point(380, 260)
        Me.LayoutControlItem39.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem39.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem39)
        Me.LayoutControlItem7.Control = Me.dtpReqDelivery
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem7.Text = "Req Delivery"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem7)
        Me.LayoutControlItem14.Control = Me.glkServices
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 286)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem14.Text = "Services"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem14)
        Me.LayoutControlItem27.Control = Me.glkItem
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem27.Text = "Item"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem27)
        Me.LayoutControlItem32.Control = Me.dtTxnDate
        Me.LayoutControlItem32.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem32.Text = "Txn Date"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem32)
        Me.LayoutControlItem34.Control = Me.txtStatus
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 338)
        Me.LayoutControlItem34.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem34.Text = "Status"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem34)
        Me.LayoutControlItem26.Control = Me.glkCurrency
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 338)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem26.Text = "Currency"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem26)
        Me.LayoutControlItem36.Control = Me.txtPoNo
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 364)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem36.Text = "Po No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem36)
        Me.LayoutControlItem29.Control = Me.txtSuppTelNo
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 364)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem29.Text = "Supp Tel No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem29)
        Me.LycPaymentTerm.Control = Me.glkPaymentTerm
        Me.LycPaymentTerm.Location = New System.Drawing.Point(0, 390)
        Me.LycPaymentTerm.Size = New System.Drawing.Size(380, 26)
        Me.LycPaymentTerm.Text = "Payment Term"
        Me.LayoutControlGroup1.AddItem(Me.LycPaymentTerm)
        Me.lycR12.Control = Me.spnReserveCol12
        Me.lycR12.Location = New System.Drawing.Point(380, 390)
        Me.lycR12.Size = New System.Drawing.Size(380, 26)
        Me.lycR12.Text = "Reserve Col12"
        Me.LayoutControlGroup1.AddItem(Me.lycR12)
        Me.LayoutControlItem38.Control = Me.spnReserveCol11
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 416)
        Me.LayoutControlItem38.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem38.Text = "Reserve Col11"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem38)
        Me.LayoutControlItem18.Control = Me.dtpReserveCol9
        Me.LayoutControlItem18.Location = New System.Drawing.Point(380, 416)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem18.Text = "Reserve Col9"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem18)
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(0, 442)
        Me.lycR8.Size = New System.Drawing.Size(380, 26)
        Me.lycR8.Text = "Reserve Col8"
        Me.LayoutControlGroup1.AddItem(Me.lycR8)
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(380, 442)
        Me.lycR7.Size = New System.Drawing.Size(380, 26)
        Me.lycR7.Text = "Reserve Col7"
        Me.LayoutControlGroup1.AddItem(Me.lycR7)
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(0, 468)
        Me.lycR6.Size = New System.Drawing.Size(380, 26)
        Me.lycR6.Text = "Reserve Col6"
        Me.LayoutControlGroup1.AddItem(Me.lycR6)
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(380, 468)
        Me.lycR5.Size = New System.Drawing.Size(380, 26)
        Me.lycR5.Text = "Reserve Col5"
        Me.LayoutControlGroup1.AddItem(Me.lycR5)
        Me.lycItemMemoReserver15.Control = Me.MemoReserveCol15
        Me.lycItemMemoReserver15.Location = New System.Drawing.Point(0, 494)
        Me.lycItemMemoReserver15.Size = New System.Drawing.Size(760, 60)
        Me.lycItemMemoReserver15.Text = "Reserve Col15"
        Me.LayoutControlGroup1.AddItem(Me.lycItemMemoReserver15)
        Me.LayoutControlItem6.Control = Me.gc
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 554)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(760, 220)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem6)
        Me.LayoutControlItem19.Control = Me.MemoRemark
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 774)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem19.Text = "Remark"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem19)
        Me.LayoutControlItem23.Control = Me.MemoAddress
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 834)
        Me.LayoutControlItem23.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem23.Text = "Address"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem23)
        Me.lycImportPOExcel.Control = Me.cmdLoadPOExcel
        Me.lycImportPOExcel.Location = New System.Drawing.Point(0, 894)
        Me.lycImportPOExcel.Size = New System.Drawing.Size(95, 26)
        Me.lycImportPOExcel.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycImportPOExcel)
        Me.LayoutControlItem9.Control = Me.cmdEditColName
        Me.LayoutControlItem9.Location = New System.Drawing.Point(95, 894)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem9.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem9)
        Me.LayoutControlItem40.Control = Me.cmdConfirm
        Me.LayoutControlItem40.Location = New System.Drawing.Point(190, 894)
        Me.LayoutControlItem40.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem40.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem40)
        Me.LayoutControlItem5.Control = Me.cmdVoid
        Me.LayoutControlItem5.Location = New System.Drawing.Point(285, 894)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem5.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem5)
        Me.LayoutControlItem37.Control = Me.cmdSave
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 894)
        Me.LayoutControlItem37.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem37.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem37)
        Me.LayoutControlItem43.Control = Me.cmdSupplierFil
        Me.LayoutControlItem43.Location = New System.Drawing.Point(475, 894)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem43.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem43)
        Me.LayoutControlItem44.Control = Me.cmdClose
        Me.LayoutControlItem44.Location = New System.Drawing.Point(570, 894)
        Me.LayoutControlItem44.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem44.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem44)
        Me.LayoutControlItem45.Control = Me.cmdShowCustForm
        Me.LayoutControlItem45.Location = New System.Drawing.Point(665, 894)
        Me.LayoutControlItem45.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem45.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem45)
        Me.LayoutControlItem2.Control = Me.cmdPrint
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 920)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem2.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem2)
        Me.LayoutControlItem46.Control = Me.cmdClear
        Me.LayoutControlItem46.Location = New System.Drawing.Point(95, 920)
        Me.LayoutControlItem46.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem46.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem46)
        Me.LayoutControlItem11.Control = Me.cmdMultipleServices
        Me.LayoutControlItem11.Location = New System.Drawing.Point(190, 920)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem11.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem11)
        Me.LayoutControlItem28.Control = Me.cmdConvertTo
        Me.LayoutControlItem28.Location = New System.Drawing.Point(285, 920)
        Me.LayoutControlItem28.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem28.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem28)
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdDup, .Name = "lcicmdDup", .Location = New System.Drawing.Point(380, 920), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdMultipleItem, .Name = "lcicmdMultipleItem", .Location = New System.Drawing.Point(475, 920), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(760, 946)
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
        ' XtraFrmPurchaseOrder
        '
        Me.ClientSize = New System.Drawing.Size(1040, 966)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmPurchaseOrder"
        ' the form's handlers that name no Handles clause; the screen loads its data once, when shown
        ' (a form inside a main-window tab is never activated)
        AddHandler Me.Load, AddressOf Me.XtraFrmPurchaseOrder_Activated
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmPurchaseOrder_FormClosing
        AddHandler Me.glkTaxScheme.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkPONo.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkSupplier.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkShipTerm.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkShipMethod.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkCostCenter.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkSearchSupplier.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkServices.Popup, AddressOf Me.GlkLookUpEdit_Popup
        AddHandler Me.glkItem.Popup, AddressOf Me.GlkLookUpEdit_Popup
        Me.ResumeLayout(False)
    End Sub

End Class

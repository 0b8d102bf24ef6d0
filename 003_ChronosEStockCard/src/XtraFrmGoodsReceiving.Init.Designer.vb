Partial Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

    ' The designer code: the controls the pieces declare, in a plain layout (search and list in the
    ' docked search panel, the document in lycMain).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gcNonMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepNonMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController()
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit()
        Me.lycdatetime1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSupplierFil = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton()
        Me.cboAttentionTo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.glkSupplier = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton()
        Me.gc = New DevExpress.XtraGrid.GridControl()
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepcmdDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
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
        Me.lycItemEditGridCol = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycSuppName = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lycItemRemark = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtSuppDoNO = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcPurchaseOrder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSuppPartNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcOrderUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReceiveUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcOrderQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReceiveQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReceiveDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcStockLocation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcStockSerial = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.glkGRNNo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAddInfo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcTxnList = New DevExpress.XtraGrid.GridControl()
        Me.GridViewTxnList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcTPONO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTxnNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTxnDateTime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcRevTxnNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemGridLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemGridTxnList = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkOperationTask = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemOperationTask = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcdel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSearchLoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepcmdSearchLoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepcmdSerial = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.glkReceiveBy = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycItemReceivedBy = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit()
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit()
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit()
        Me.lycitemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemMemoReserve15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcStoreItemCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcStoreItemUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcTotalStoreQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.gcNonInventory = New DevExpress.XtraGrid.GridControl()
        Me.gvNonInventory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepDeleteNonInventory = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.lycGrnType = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcNonInvenReceiveQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.glkServices = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lycNonInventory = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdMultipleServices = New DevExpress.XtraEditors.SimpleButton()
        Me.lycMultipleServices = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcProduceDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcExpiryDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcBatchNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GcLotNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcWono = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcPacking = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcProdStage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepCmbBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepSplitButton = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gcSplitInfo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTextBox = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepPacking = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridBand6 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand()
        Me.DockPanelSearch = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl()
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl()
        Me.txtSearchPoNo = New DevExpress.XtraEditors.TextEdit()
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
        Me.lycItemSearchPO = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycListing = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdAutoIN = New DevExpress.XtraEditors.SimpleButton()
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit()
        Me.lblLine = New DevExpress.XtraEditors.LabelControl()
        Me.cmdConvertTo = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton()
        Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPoNo = New DevExpress.XtraEditors.TextEdit()
        Me.glkCostCenter = New DevExpress.XtraEditors.LookUpEdit()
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
        Me.SuspendLayout()
        '
        ' Grids, their views and columns
        '
        Me.gc.MainView = Me.gv
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gcNonInventory.MainView = Me.gvNonInventory
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcNonMoreDesc, Me.gcPurchaseOrder, Me.gcItemCode, Me.gcItemDesc, Me.gcSuppPartNo, Me.gcOrderUOM, Me.gcReceiveUOM, Me.gcOrderQty, Me.gcReceiveQty, Me.gcReceiveDate, Me.gcStockLocation, Me.gcStockSerial, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.gcReserveCol5, Me.gcdel, Me.gcSearchLoc, Me.gcReserveCol1, Me.gcIdx, Me.gcStoreItemCode, Me.gcStoreItemUOM, Me.gcTotalStoreQty, Me.gcProduceDate, Me.gcExpiryDate, Me.gcBatchNo, Me.GcLotNo, Me.gcWono, Me.gcPacking, Me.gcProdStage, Me.gcReserveCol6, Me.gcReserveCol7, Me.gcReserveCol8, Me.gcReserveCol9, Me.gcReserveCol10, Me.gcSplitInfo, Me.gcMoreDesc})
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepNonMoreDesc, Me.RepcmdSearchLoc, Me.RepCmbBox, Me.RepTextBox})
        Me.gcNonMoreDesc.FieldName = "NonMoreDesc"
        Me.gcNonMoreDesc.Caption = "Non More Desc"
        Me.gcNonMoreDesc.Visible = True
        Me.gcNonMoreDesc.VisibleIndex = 0
        Me.gcNonMoreDesc.ColumnEdit = Me.RepNonMoreDesc
        Me.gcPurchaseOrder.FieldName = "PurchaseOrder"
        Me.gcPurchaseOrder.Caption = "Purchase Order"
        Me.gcPurchaseOrder.Visible = True
        Me.gcPurchaseOrder.VisibleIndex = 1
        Me.gcItemCode.FieldName = "ItemCode"
        Me.gcItemCode.Caption = "Item Code"
        Me.gcItemCode.Visible = True
        Me.gcItemCode.VisibleIndex = 2
        Me.gcItemDesc.FieldName = "ItemDesc"
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 3
        Me.gcSuppPartNo.FieldName = "SuppPartNo"
        Me.gcSuppPartNo.Caption = "Supp Part No"
        Me.gcSuppPartNo.Visible = True
        Me.gcSuppPartNo.VisibleIndex = 4
        Me.gcOrderUOM.FieldName = "OrderUOM"
        Me.gcOrderUOM.Caption = "Order UOM"
        Me.gcOrderUOM.Visible = True
        Me.gcOrderUOM.VisibleIndex = 5
        Me.gcReceiveUOM.FieldName = "ReceiveUOM"
        Me.gcReceiveUOM.Caption = "Receive UOM"
        Me.gcReceiveUOM.Visible = True
        Me.gcReceiveUOM.VisibleIndex = 6
        Me.gcOrderQty.FieldName = "OrderQty"
        Me.gcOrderQty.Caption = "Order Qty"
        Me.gcOrderQty.Visible = True
        Me.gcOrderQty.VisibleIndex = 7
        Me.gcReceiveQty.FieldName = "ReceiveQty"
        Me.gcReceiveQty.Caption = "Receive Qty"
        Me.gcReceiveQty.Visible = True
        Me.gcReceiveQty.VisibleIndex = 8
        Me.gcReceiveDate.FieldName = "ReceiveDate"
        Me.gcReceiveDate.Caption = "Receive Date"
        Me.gcReceiveDate.Visible = True
        Me.gcReceiveDate.VisibleIndex = 9
        Me.gcStockLocation.FieldName = "StockLocation"
        Me.gcStockLocation.Caption = "Stock Location"
        Me.gcStockLocation.Visible = True
        Me.gcStockLocation.VisibleIndex = 10
        Me.gcStockSerial.FieldName = "StockSerial"
        Me.gcStockSerial.Caption = "Stock Serial"
        Me.gcStockSerial.Visible = True
        Me.gcStockSerial.VisibleIndex = 11
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 12
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 13
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 14
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 15
        Me.gcdel.FieldName = "del"
        Me.gcdel.Caption = "del"
        Me.gcdel.Visible = True
        Me.gcdel.VisibleIndex = 16
        Me.gcSearchLoc.FieldName = "SearchLoc"
        Me.gcSearchLoc.Caption = "Search Loc"
        Me.gcSearchLoc.Visible = True
        Me.gcSearchLoc.VisibleIndex = 17
        Me.gcSearchLoc.ColumnEdit = Me.RepcmdSearchLoc
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 18
        Me.gcIdx.FieldName = "Idx"
        Me.gcIdx.Caption = "Idx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 19
        Me.gcStoreItemCode.FieldName = "StoreItemCode"
        Me.gcStoreItemCode.Caption = "Store Item Code"
        Me.gcStoreItemCode.Visible = True
        Me.gcStoreItemCode.VisibleIndex = 20
        Me.gcStoreItemUOM.FieldName = "StoreItemUOM"
        Me.gcStoreItemUOM.Caption = "Store Item UOM"
        Me.gcStoreItemUOM.Visible = True
        Me.gcStoreItemUOM.VisibleIndex = 21
        Me.gcTotalStoreQty.FieldName = "TotalStoreQty"
        Me.gcTotalStoreQty.Caption = "Total Store Qty"
        Me.gcTotalStoreQty.Visible = True
        Me.gcTotalStoreQty.VisibleIndex = 22
        Me.gcProduceDate.FieldName = "ProduceDate"
        Me.gcProduceDate.Caption = "Produce Date"
        Me.gcProduceDate.Visible = True
        Me.gcProduceDate.VisibleIndex = 23
        Me.gcExpiryDate.FieldName = "ExpiryDate"
        Me.gcExpiryDate.Caption = "Expiry Date"
        Me.gcExpiryDate.Visible = True
        Me.gcExpiryDate.VisibleIndex = 24
        Me.gcBatchNo.FieldName = "BatchNo"
        Me.gcBatchNo.Caption = "Batch No"
        Me.gcBatchNo.Visible = True
        Me.gcBatchNo.VisibleIndex = 25
        Me.GcLotNo.FieldName = "GcLotNo"
        Me.GcLotNo.Caption = "Gc Lot No"
        Me.GcLotNo.Visible = True
        Me.GcLotNo.VisibleIndex = 26
        Me.gcWono.FieldName = "Wono"
        Me.gcWono.Caption = "Wono"
        Me.gcWono.Visible = True
        Me.gcWono.VisibleIndex = 27
        Me.gcPacking.FieldName = "Packing"
        Me.gcPacking.Caption = "Packing"
        Me.gcPacking.Visible = True
        Me.gcPacking.VisibleIndex = 28
        Me.gcProdStage.FieldName = "ProdStage"
        Me.gcProdStage.Caption = "Prod Stage"
        Me.gcProdStage.Visible = True
        Me.gcProdStage.VisibleIndex = 29
        Me.gcReserveCol6.FieldName = "ReserveCol6"
        Me.gcReserveCol6.Caption = "Reserve Col6"
        Me.gcReserveCol6.Visible = True
        Me.gcReserveCol6.VisibleIndex = 30
        Me.gcReserveCol7.FieldName = "ReserveCol7"
        Me.gcReserveCol7.Caption = "Reserve Col7"
        Me.gcReserveCol7.Visible = True
        Me.gcReserveCol7.VisibleIndex = 31
        Me.gcReserveCol8.FieldName = "ReserveCol8"
        Me.gcReserveCol8.Caption = "Reserve Col8"
        Me.gcReserveCol8.Visible = True
        Me.gcReserveCol8.VisibleIndex = 32
        Me.gcReserveCol9.FieldName = "ReserveCol9"
        Me.gcReserveCol9.Caption = "Reserve Col9"
        Me.gcReserveCol9.Visible = True
        Me.gcReserveCol9.VisibleIndex = 33
        Me.gcReserveCol10.FieldName = "ReserveCol10"
        Me.gcReserveCol10.Caption = "Reserve Col10"
        Me.gcReserveCol10.Visible = True
        Me.gcReserveCol10.VisibleIndex = 34
        Me.gcReserveCol10.ColumnEdit = Me.RepCmbBox
        Me.gcSplitInfo.FieldName = "SplitInfo"
        Me.gcSplitInfo.Caption = "Split Info"
        Me.gcSplitInfo.Visible = True
        Me.gcSplitInfo.VisibleIndex = 35
        Me.gcSplitInfo.ColumnEdit = Me.RepTextBox
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 36
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTPONO, Me.gcTxnNo, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.gcTPONO.FieldName = "TPONO"
        Me.gcTPONO.Caption = "TPONO"
        Me.gcTPONO.Visible = True
        Me.gcTPONO.VisibleIndex = 0
        Me.gcTxnNo.FieldName = "TxnNo"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 1
        Me.gcStatus.FieldName = "Status"
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.FieldName = "TxnDateTime"
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.FieldName = "RevTxnNo"
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        Me.gcRevTxnNo.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.gvNonInventory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.gcNonInvenReceiveQty})
        Me.gcNonInventory.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepDeleteNonInventory})
        Me.GridColumn1.FieldName = "GridColumn1"
        Me.GridColumn1.Caption = "Grid Column1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.ColumnEdit = Me.RepDeleteNonInventory
        Me.GridColumn2.FieldName = "GridColumn2"
        Me.GridColumn2.Caption = "Grid Column2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn3.FieldName = "GridColumn3"
        Me.GridColumn3.Caption = "Grid Column3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn4.FieldName = "GridColumn4"
        Me.GridColumn4.Caption = "Grid Column4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn5.FieldName = "GridColumn5"
        Me.GridColumn5.Caption = "Grid Column5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn6.FieldName = "GridColumn6"
        Me.GridColumn6.Caption = "Grid Column6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn7.FieldName = "GridColumn7"
        Me.GridColumn7.Caption = "Grid Column7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn18.FieldName = "GridColumn18"
        Me.GridColumn18.Caption = "Grid Column18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 7
        Me.GridColumn19.FieldName = "GridColumn19"
        Me.GridColumn19.Caption = "Grid Column19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 8
        Me.GridColumn20.FieldName = "GridColumn20"
        Me.GridColumn20.Caption = "Grid Column20"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 9
        Me.GridColumn21.FieldName = "GridColumn21"
        Me.GridColumn21.Caption = "Grid Column21"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 10
        Me.GridColumn22.FieldName = "GridColumn22"
        Me.GridColumn22.Caption = "Grid Column22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 11
        Me.GridColumn23.FieldName = "GridColumn23"
        Me.GridColumn23.Caption = "Grid Column23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 12
        Me.gcNonInvenReceiveQty.FieldName = "NonInvenReceiveQty"
        Me.gcNonInvenReceiveQty.Caption = "Non Inven Receive Qty"
        Me.gcNonInvenReceiveQty.Visible = True
        Me.gcNonInvenReceiveQty.VisibleIndex = 13
        Me.glkSupplier.Properties.View = Me.GridLookUpEdit1View
        Me.glkGRNNo.Properties.View = Me.GridView2
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkOperationTask.Properties.View = Me.GridView6
        Me.glkReceiveBy.Properties.View = Me.GridView8
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.glkServices.Properties.View = Me.GridView3
        Me.glkSearchSupplier.Properties.View = Me.GridView4
        Me.glkItem.Properties.View = Me.GridView1
        Me.cMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAdd, Me.mnuDelete})
        Me.mnuAdd.Text = "Add"
        Me.mnuDelete.Text = "Delete"
        Me.gc.ContextMenuStrip = Me.cMenu
        Me.cmdVoid.Text = "Void"
        Me.cmdSupplierFil.Text = "Supplier Fil"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Text = "Show Cust Form"
        Me.cmdPrint.Text = "Print"
        Me.cmdClear.Text = "Clear"
        Me.cmdMultipleServices.Text = "Multiple Services"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Text = "Search"
        Me.cmdAutoIN.Text = "Auto IN"
        Me.ChkShipSameBill.Text = "Ship Same Bill"
        Me.ChkShipSameBill.Properties.Caption = "Ship Same Bill"
        Me.cmdConvertTo.Text = "Convert To"
        Me.cmdSave.Text = "Save"
        Me.cmdMultipleItem.Text = "Multiple Item"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.cmdConfirm.Text = "Confirm"
        '
        ' lycSearch
        '
        Me.lycSearch.Root = Me.LayoutControlGroup3
        Me.lycSearch.Name = "lycSearch"
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.TextVisible = False
        Me.LayoutControlItem24.Control = Me.cmbSearchBy
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem24.Size = New System.Drawing.Size(240, 26)
        Me.LayoutControlItem24.Text = "Search By"
        Me.LayoutControlGroup3.AddItem(Me.LayoutControlItem24)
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
        Me.LayoutControlItem4.Control = Me.dtpReserveCol9
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem4.Text = "Reserve Col9"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem4)
        Me.LayoutControlItem13.Control = Me.cboAttentionTo
        Me.LayoutControlItem13.Location = New System.Drawing.Point(380, 0)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem13.Text = "Attention To"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem13)
        Me.LayoutControlItem42.Control = Me.glkSupplier
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem42.Text = "Supplier"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem42)
        Me.LayoutControlItem39.Control = Me.txtSuppDoNO
        Me.LayoutControlItem39.Location = New System.Drawing.Point(380, 26)
        Me.LayoutControlItem39.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem39.Text = "Supp Do NO"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem39)
        Me.LayoutControlItem7.Control = Me.glkGRNNo
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem7.Text = "GRN No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem7)
        Me.LayoutControlItem14.Control = Me.txtRevision
        Me.LayoutControlItem14.Location = New System.Drawing.Point(380, 52)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem14.Text = "Revision"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem14)
        Me.lycItemHyperLinkAddInfo.Control = Me.HyperLinkAddMoreInfo
        Me.lycItemHyperLinkAddInfo.Location = New System.Drawing.Point(0, 78)
        Me.lycItemHyperLinkAddInfo.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAddInfo.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAddInfo)
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(380, 78)
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAttachment)
        Me.lycItemOperationTask.Control = Me.glkOperationTask
        Me.lycItemOperationTask.Location = New System.Drawing.Point(0, 104)
        Me.lycItemOperationTask.Size = New System.Drawing.Size(380, 26)
        Me.lycItemOperationTask.Text = "Operation Task"
        Me.LayoutControlGroup1.AddItem(Me.lycItemOperationTask)
        Me.LayoutControlItem27.Control = Me.glkReceiveBy
        Me.LayoutControlItem27.Location = New System.Drawing.Point(380, 104)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem27.Text = "Receive By"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem27)
        Me.lycItemSpinEdit4.Control = Me.spnReserveCol14
        Me.lycItemSpinEdit4.Location = New System.Drawing.Point(0, 130)
        Me.lycItemSpinEdit4.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit4.Text = "Reserve Col14"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit4)
        Me.lycitemSpinEdit3.Control = Me.spnReserveCol13
        Me.lycitemSpinEdit3.Location = New System.Drawing.Point(380, 130)
        Me.lycitemSpinEdit3.Size = New System.Drawing.Size(380, 26)
        Me.lycitemSpinEdit3.Text = "Reserve Col13"
        Me.LayoutControlGroup1.AddItem(Me.lycitemSpinEdit3)
        Me.lycMultipleServices.Control = Me.glkServices
        Me.lycMultipleServices.Location = New System.Drawing.Point(0, 156)
        Me.lycMultipleServices.Size = New System.Drawing.Size(380, 26)
        Me.lycMultipleServices.Text = "Services"
        Me.LayoutControlGroup1.AddItem(Me.lycMultipleServices)
        Me.lycItemSearchPO.Control = Me.txtSearchPoNo
        Me.lycItemSearchPO.Location = New System.Drawing.Point(380, 156)
        Me.lycItemSearchPO.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSearchPO.Text = "Search Po No"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSearchPO)
        Me.LayoutControlItem32.Control = Me.txtFaxNo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem32.Text = "Fax No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem32)
        Me.LayoutControlItem8.Control = Me.ChkShipSameBill
        Me.LayoutControlItem8.Location = New System.Drawing.Point(380, 182)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem8)
        Me.LayoutControlItem26.Control = Me.lblLine
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem26.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem26)
        Me.LayoutControlItem36.Control = Me.glkItem
        Me.LayoutControlItem36.Location = New System.Drawing.Point(380, 208)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem36.Text = "Item"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem36)
        Me.LayoutControlItem29.Control = Me.dtTxnDate
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem29.Text = "Txn Date"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem29)
        Me.LayoutControlItem38.Control = Me.txtStatus
        Me.LayoutControlItem38.Location = New System.Drawing.Point(380, 234)
        Me.LayoutControlItem38.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem38.Text = "Status"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem38)
        Me.LayoutControlItem9.Control = Me.txtTxnNo
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem9.Text = "Txn No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem9)
        Me.LayoutControlItem40.Control = Me.txtPoNo
        Me.LayoutControlItem40.Location = New System.Drawing.Point(380, 260)
        Me.LayoutControlItem40.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem40.Text = "Po No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem40)
        Me.LayoutControlItem5.Control = Me.glkCostCenter
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem5.Text = "Cost Center"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem5)
        Me.LayoutControlItem37.Control = Me.txtSuppTelNo
        Me.LayoutControlItem37.Location = New System.Drawing.Point(380, 286)
        Me.LayoutControlItem37.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem37.Text = "Supp Tel No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem37)
        Me.lycR12.Control = Me.spnReserveCol12
        Me.lycR12.Location = New System.Drawing.Point(0, 312)
        Me.lycR12.Size = New System.Drawing.Size(380, 26)
        Me.lycR12.Text = "Reserve Col12"
        Me.LayoutControlGroup1.AddItem(Me.lycR12)
        Me.LayoutControlItem43.Control = Me.spnReserveCol11
        Me.LayoutControlItem43.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem43.Text = "Reserve Col11"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem43)
        Me.LayoutControlItem45.Control = Me.dtpReserveCol10
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 338)
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem45.Text = "Reserve Col10"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem45)
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(380, 338)
        Me.lycR8.Size = New System.Drawing.Size(380, 26)
        Me.lycR8.Text = "Reserve Col8"
        Me.LayoutControlGroup1.AddItem(Me.lycR8)
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(0, 364)
        Me.lycR7.Size = New System.Drawing.Size(380, 26)
        Me.lycR7.Text = "Reserve Col7"
        Me.LayoutControlGroup1.AddItem(Me.lycR7)
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(380, 364)
        Me.lycR6.Size = New System.Drawing.Size(380, 26)
        Me.lycR6.Text = "Reserve Col6"
        Me.LayoutControlGroup1.AddItem(Me.lycR6)
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(0, 390)
        Me.lycR5.Size = New System.Drawing.Size(380, 26)
        Me.lycR5.Text = "Reserve Col5"
        Me.LayoutControlGroup1.AddItem(Me.lycR5)
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(380, 390)
        Me.lycR4.Size = New System.Drawing.Size(380, 26)
        Me.lycR4.Text = "Reserve Col4"
        Me.LayoutControlGroup1.AddItem(Me.lycR4)
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(0, 416)
        Me.lycR3.Size = New System.Drawing.Size(380, 26)
        Me.lycR3.Text = "Reserve Col3"
        Me.LayoutControlGroup1.AddItem(Me.lycR3)
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(380, 416)
        Me.lycR2.Size = New System.Drawing.Size(380, 26)
        Me.lycR2.Text = "Reserve Col2"
        Me.LayoutControlGroup1.AddItem(Me.lycR2)
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(0, 442)
        Me.lycR1.Size = New System.Drawing.Size(380, 26)
        Me.lycR1.Text = "Reserve Col1"
        Me.LayoutControlGroup1.AddItem(Me.lycR1)
        Me.LayoutControlItem2.Control = Me.MemoReserveCol15
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 468)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem2.Text = "Reserve Col15"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem2)
        Me.lycItemRemark.Control = Me.MemoRemark
        Me.lycItemRemark.Location = New System.Drawing.Point(0, 528)
        Me.lycItemRemark.Size = New System.Drawing.Size(760, 60)
        Me.lycItemRemark.Text = "Remark"
        Me.LayoutControlGroup1.AddItem(Me.lycItemRemark)
        Me.LayoutControlItem12.Control = Me.MemoAddress
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 588)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem12.Text = "Address"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem12)
        Me.LayoutControlItem33.Control = Me.XtraTabControl1
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 648)
        Me.LayoutControlItem33.Size = New System.Drawing.Size(760, 220)
        Me.LayoutControlItem33.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem33)
        Me.LayoutControlItem16.Control = Me.cmdVoid
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 868)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem16)
        Me.LayoutControlItem3.Control = Me.cmdSupplierFil
        Me.LayoutControlItem3.Location = New System.Drawing.Point(95, 868)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem3.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem3)
        Me.LayoutControlItem17.Control = Me.cmdClose
        Me.LayoutControlItem17.Location = New System.Drawing.Point(190, 868)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem17)
        Me.LayoutControlItem10.Control = Me.cmdShowCustForm
        Me.LayoutControlItem10.Location = New System.Drawing.Point(285, 868)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem10)
        Me.LayoutControlItem19.Control = Me.cmdPrint
        Me.LayoutControlItem19.Location = New System.Drawing.Point(380, 868)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem19)
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdClear, .Name = "lcicmdClear", .Location = New System.Drawing.Point(475, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdMultipleServices, .Name = "lcicmdMultipleServices", .Location = New System.Drawing.Point(570, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdAutoIN, .Name = "lcicmdAutoIN", .Location = New System.Drawing.Point(665, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdConvertTo, .Name = "lcicmdConvertTo", .Location = New System.Drawing.Point(0, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdSave, .Name = "lcicmdSave", .Location = New System.Drawing.Point(95, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdMultipleItem, .Name = "lcicmdMultipleItem", .Location = New System.Drawing.Point(190, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdEditColName, .Name = "lcicmdEditColName", .Location = New System.Drawing.Point(285, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdConfirm, .Name = "lcicmdConfirm", .Location = New System.Drawing.Point(380, 894), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(760, 920)
        '
        ' XtraTabControl1: the inventory lines and the non-inventory lines
        '
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        Me.XtraTabPage1.Text = "Inventory"
        Me.XtraTabPage2.Text = "Non-Inventory"
        Me.gc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabPage1.Controls.Add(Me.gc)
        Me.gcNonInventory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabPage2.Controls.Add(Me.gcNonInventory)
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
        ' XtraFrmGoodsReceiving
        '
        Me.ClientSize = New System.Drawing.Size(1040, 940)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmGoodsReceiving"
        ' the form's handlers that name no Handles clause
        AddHandler Me.Load, AddressOf Me.XtraFrmGoodsReceiving_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmGoodsReceiving_FormClosing
        Me.ResumeLayout(False)
    End Sub

End Class

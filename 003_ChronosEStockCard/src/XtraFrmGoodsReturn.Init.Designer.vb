Partial Class XtraFrmGoodsReturn
    Inherits DevExpress.XtraEditors.XtraForm

    ' The designer code: the controls the pieces declare, in a plain layout (search and list in the
    ' docked search panel, the document in lycMain).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gcReserveCol5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepReason = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.lycTabGoodReturn = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcNonInventory = New DevExpress.XtraGrid.GridControl()
        Me.gvNonInventory = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepDeleteNonInventory = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.gcNonMoreDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepNonMoreDesc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.glkCurrency = New DevExpress.XtraEditors.LookUpEdit()
        Me.lycCurrency = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtReturnAmount = New DevExpress.XtraEditors.TextEdit()
        Me.lycReturnAmount = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdEditDoc = New DevExpress.XtraEditors.SimpleButton()
        Me.lycEditDoc = New DevExpress.XtraLayout.LayoutControlItem()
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
        Me.RepUOM = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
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
        Me.lycItemEditColumnName = New DevExpress.XtraLayout.LayoutControlItem()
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
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.gcGRNNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSuppPartNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReceivedUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReceiveQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcLctCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcSerialNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReturnQty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReturnReason = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController()
        Me.glkGReturnNo = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.cmbSearchBy = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtRevision = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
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
        Me.lycItemGridTxn = New DevExpress.XtraLayout.LayoutControlItem()
        Me.HyperLinkAddMoreInfo = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAddInfo = New DevExpress.XtraLayout.LayoutControlItem()
        Me.glkCostCenter = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.HyperLinkEditAttachment = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.lycItemHyperLinkAttachment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LycItemCostCenter = New DevExpress.XtraLayout.LayoutControlItem()
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit()
        Me.dtpReserveCol9 = New DevExpress.XtraEditors.DateEdit()
        Me.lycItemDateTime1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemSpinEdit3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MemoReserveCol15 = New DevExpress.XtraEditors.MemoEdit()
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit()
        Me.lycItemSpinEdit4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemMemoEdit15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcDel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcIdx = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReturnUOM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcReserveCol4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DockPanelSearch = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.sccQuotation = New DevExpress.XtraEditors.SplitContainerControl()
        Me.lycSearch = New DevExpress.XtraLayout.LayoutControl()
        Me.txtSearchGrnNo = New DevExpress.XtraEditors.TextEdit()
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
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdMultiScan = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoRemark = New DevExpress.XtraEditors.MemoEdit()
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.ChkShipSameBill = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLine = New DevExpress.XtraEditors.LabelControl()
        Me.glkSerial = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.dtTxnDate = New DevExpress.XtraEditors.DateEdit()
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit()
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPoNo = New DevExpress.XtraEditors.TextEdit()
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
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.SuspendLayout()
        '
        ' Grids, their views and columns
        '
        Me.gcNonInventory.MainView = Me.gvNonInventory
        Me.gc.MainView = Me.gv
        Me.gcTxnList.MainView = Me.GridViewTxnList
        Me.gvNonInventory.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn19, Me.gcMoreDesc, Me.gcNonMoreDesc})
        Me.gcNonInventory.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepDeleteNonInventory, Me.RepMoreDesc, Me.RepNonMoreDesc})
        Me.GridColumn1.FieldName = "GridColumn1"
        Me.GridColumn1.Caption = "Grid Column1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn2.FieldName = "GridColumn2"
        Me.GridColumn2.Caption = "Grid Column2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.ColumnEdit = Me.RepDeleteNonInventory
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
        Me.GridColumn8.FieldName = "GridColumn8"
        Me.GridColumn8.Caption = "Grid Column8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        Me.GridColumn11.FieldName = "GridColumn11"
        Me.GridColumn11.Caption = "Grid Column11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 8
        Me.GridColumn12.FieldName = "GridColumn12"
        Me.GridColumn12.Caption = "Grid Column12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 9
        Me.GridColumn13.FieldName = "GridColumn13"
        Me.GridColumn13.Caption = "Grid Column13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 10
        Me.GridColumn14.FieldName = "GridColumn14"
        Me.GridColumn14.Caption = "Grid Column14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 11
        Me.GridColumn15.FieldName = "GridColumn15"
        Me.GridColumn15.Caption = "Grid Column15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 12
        Me.GridColumn16.FieldName = "GridColumn16"
        Me.GridColumn16.Caption = "Grid Column16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 13
        Me.GridColumn17.FieldName = "GridColumn17"
        Me.GridColumn17.Caption = "Grid Column17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 14
        Me.GridColumn19.FieldName = "GridColumn19"
        Me.GridColumn19.Caption = "Grid Column19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 15
        Me.gcMoreDesc.FieldName = "MoreDesc"
        Me.gcMoreDesc.Caption = "More Desc"
        Me.gcMoreDesc.Visible = True
        Me.gcMoreDesc.VisibleIndex = 16
        Me.gcMoreDesc.ColumnEdit = Me.RepMoreDesc
        Me.gcNonMoreDesc.FieldName = "NonMoreDesc"
        Me.gcNonMoreDesc.Caption = "Non More Desc"
        Me.gcNonMoreDesc.Visible = True
        Me.gcNonMoreDesc.VisibleIndex = 17
        Me.gcNonMoreDesc.ColumnEdit = Me.RepNonMoreDesc
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcReserveCol5, Me.gcGRNNo, Me.gcItem, Me.gcItemDesc, Me.gcSuppPartNo, Me.gcReceivedUOM, Me.gcReceiveQty, Me.gcLctCode, Me.gcSerialNo, Me.gcReturnQty, Me.gcReturnReason, Me.gcDel, Me.gcIdx, Me.gcReturnUOM, Me.gcReserveCol1, Me.gcReserveCol2, Me.gcReserveCol3, Me.gcReserveCol4, Me.GridColumn18})
        Me.gcReserveCol5.FieldName = "ReserveCol5"
        Me.gcReserveCol5.Caption = "Reserve Col5"
        Me.gcReserveCol5.Visible = True
        Me.gcReserveCol5.VisibleIndex = 0
        Me.gcGRNNo.FieldName = "GRNNo"
        Me.gcGRNNo.Caption = "GRN No"
        Me.gcGRNNo.Visible = True
        Me.gcGRNNo.VisibleIndex = 1
        Me.gcItem.FieldName = "ItemCode"
        Me.gcItem.Caption = "Item"
        Me.gcItem.Visible = True
        Me.gcItem.VisibleIndex = 2
        Me.gcItemDesc.FieldName = "ItemDesc"
        Me.gcItemDesc.Caption = "Item Desc"
        Me.gcItemDesc.Visible = True
        Me.gcItemDesc.VisibleIndex = 3
        Me.gcSuppPartNo.FieldName = "SuppItemCode"
        Me.gcSuppPartNo.Caption = "Supp Part No"
        Me.gcSuppPartNo.Visible = True
        Me.gcSuppPartNo.VisibleIndex = 4
        Me.gcReceivedUOM.FieldName = "ReceiveUOM"
        Me.gcReceivedUOM.Caption = "Received UOM"
        Me.gcReceivedUOM.Visible = True
        Me.gcReceivedUOM.VisibleIndex = 5
        Me.gcReceiveQty.FieldName = "ReceiveQty"
        Me.gcReceiveQty.Caption = "Receive Qty"
        Me.gcReceiveQty.Visible = True
        Me.gcReceiveQty.VisibleIndex = 6
        Me.gcLctCode.FieldName = "LocCode"
        Me.gcLctCode.Caption = "Lct Code"
        Me.gcLctCode.Visible = True
        Me.gcLctCode.VisibleIndex = 7
        Me.gcSerialNo.FieldName = "SerialNo"
        Me.gcSerialNo.Caption = "Serial No"
        Me.gcSerialNo.Visible = True
        Me.gcSerialNo.VisibleIndex = 8
        Me.gcReturnQty.FieldName = "ReturnQty"
        Me.gcReturnQty.Caption = "Return Qty"
        Me.gcReturnQty.Visible = True
        Me.gcReturnQty.VisibleIndex = 9
        Me.gcReturnReason.FieldName = "Reason"
        Me.gcReturnReason.Caption = "Return Reason"
        Me.gcReturnReason.Visible = True
        Me.gcReturnReason.VisibleIndex = 10
        Me.gcDel.FieldName = "Del"
        Me.gcDel.Caption = "Del"
        Me.gcDel.Visible = True
        Me.gcDel.VisibleIndex = 11
        Me.gcIdx.FieldName = "Idx"
        Me.gcIdx.Caption = "Idx"
        Me.gcIdx.Visible = True
        Me.gcIdx.VisibleIndex = 12
        Me.gcReturnUOM.FieldName = "ReturnUOM"
        Me.gcReturnUOM.Caption = "Return UOM"
        Me.gcReturnUOM.Visible = True
        Me.gcReturnUOM.VisibleIndex = 13
        Me.gcReserveCol1.FieldName = "ReserveCol1"
        Me.gcReserveCol1.Caption = "Reserve Col1"
        Me.gcReserveCol1.Visible = True
        Me.gcReserveCol1.VisibleIndex = 14
        Me.gcReserveCol2.FieldName = "ReserveCol2"
        Me.gcReserveCol2.Caption = "Reserve Col2"
        Me.gcReserveCol2.Visible = True
        Me.gcReserveCol2.VisibleIndex = 15
        Me.gcReserveCol3.FieldName = "ReserveCol3"
        Me.gcReserveCol3.Caption = "Reserve Col3"
        Me.gcReserveCol3.Visible = True
        Me.gcReserveCol3.VisibleIndex = 16
        Me.gcReserveCol4.FieldName = "ReserveCol4"
        Me.gcReserveCol4.Caption = "Reserve Col4"
        Me.gcReserveCol4.Visible = True
        Me.gcReserveCol4.VisibleIndex = 17
        Me.GridColumn18.FieldName = "GridColumn18"
        Me.GridColumn18.Caption = "Grid Column18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 18
        Me.GridViewTxnList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcTxnNo, Me.gcTSONO, Me.gcStatus, Me.gcTxnDateTime, Me.gcRevTxnNo})
        Me.gcTxnList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.gcTxnNo.FieldName = "strTxnNo"
        Me.gcTxnNo.Caption = "Txn No"
        Me.gcTxnNo.Visible = True
        Me.gcTxnNo.VisibleIndex = 0
        Me.gcTSONO.FieldName = "PONo"
        Me.gcTSONO.Caption = "TSONO"
        Me.gcTSONO.Visible = True
        Me.gcTSONO.VisibleIndex = 1
        Me.gcStatus.FieldName = "Status"
        Me.gcStatus.Caption = "Status"
        Me.gcStatus.Visible = True
        Me.gcStatus.VisibleIndex = 2
        Me.gcTxnDateTime.FieldName = "DueDate"
        Me.gcTxnDateTime.Caption = "Txn Date Time"
        Me.gcTxnDateTime.Visible = True
        Me.gcTxnDateTime.VisibleIndex = 3
        Me.gcRevTxnNo.FieldName = "intRevTxnNo"
        Me.gcRevTxnNo.Caption = "Rev Txn No"
        Me.gcRevTxnNo.Visible = True
        Me.gcRevTxnNo.VisibleIndex = 4
        Me.gcRevTxnNo.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.RepReason.View = Me.GridView6
        Me.glkSupplier.Properties.View = Me.GridLookUpEdit1View
        Me.RepUOM.View = Me.RepositoryItemGridLookUpEdit1View
        Me.glkGReturnNo.Properties.View = Me.GridView2
        Me.RepositoryItemGridLookUpEdit2.View = Me.GridView7
        Me.glkCostCenter.Properties.View = Me.GridView1
        Me.glkSearchSupplier.Properties.View = Me.GridView4
        Me.glkSerial.Properties.View = Me.GridView5
        Me.cmdEditDoc.Text = "Edit Doc"
        Me.cmdSupplierFil.Text = "Supplier Fil"
        Me.cmdClose.Text = "Close"
        Me.cmdShowCustForm.Text = "Show Cust Form"
        Me.cmdPrint.Text = "Print"
        Me.cmdClear.Text = "Clear"
        Me.cmdASearch.Text = "A Search"
        Me.cmdSearch.Text = "Search"
        Me.cmdMultiScan.Text = "Multi Scan"
        Me.ChkShipSameBill.Text = "Ship Same Bill"
        Me.ChkShipSameBill.Properties.Caption = "Ship Same Bill"
        Me.cmdSave.Text = "Save"
        Me.cmdEditColName.Text = "Edit Col Name"
        Me.cmdConfirm.Text = "Confirm"
        Me.cmdVoid.Text = "Void"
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
        Me.LayoutControlItem4.Control = Me.gcTxnList
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(240, 220)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlGroup7.AddItem(Me.LayoutControlItem4)
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(240, 220)
        '
        ' lycMain
        '
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.lycMain.Name = "lycMain"
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.TextVisible = False
        Me.lycCurrency.Control = Me.glkCurrency
        Me.lycCurrency.Location = New System.Drawing.Point(0, 0)
        Me.lycCurrency.Size = New System.Drawing.Size(380, 26)
        Me.lycCurrency.Text = "Currency"
        Me.LayoutControlGroup1.AddItem(Me.lycCurrency)
        Me.lycReturnAmount.Control = Me.txtReturnAmount
        Me.lycReturnAmount.Location = New System.Drawing.Point(380, 0)
        Me.lycReturnAmount.Size = New System.Drawing.Size(380, 26)
        Me.lycReturnAmount.Text = "Return Amount"
        Me.LayoutControlGroup1.AddItem(Me.lycReturnAmount)
        Me.LayoutControlItem13.Control = Me.cboAttentionTo
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem13.Text = "Attention To"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem13)
        Me.LayoutControlItem42.Control = Me.glkSupplier
        Me.LayoutControlItem42.Location = New System.Drawing.Point(380, 26)
        Me.LayoutControlItem42.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem42.Text = "Supplier"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem42)
        Me.LayoutControlItem39.Control = Me.glkGReturnNo
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem39.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem39.Text = "G Return No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem39)
        Me.LayoutControlItem7.Control = Me.txtRevision
        Me.LayoutControlItem7.Location = New System.Drawing.Point(380, 52)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem7.Text = "Revision"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem7)
        Me.lycItemHyperLinkAddInfo.Control = Me.HyperLinkAddMoreInfo
        Me.lycItemHyperLinkAddInfo.Location = New System.Drawing.Point(0, 78)
        Me.lycItemHyperLinkAddInfo.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAddInfo.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAddInfo)
        Me.LycItemCostCenter.Control = Me.glkCostCenter
        Me.LycItemCostCenter.Location = New System.Drawing.Point(380, 78)
        Me.LycItemCostCenter.Size = New System.Drawing.Size(380, 26)
        Me.LycItemCostCenter.Text = "Cost Center"
        Me.LayoutControlGroup1.AddItem(Me.LycItemCostCenter)
        Me.lycItemHyperLinkAttachment.Control = Me.HyperLinkEditAttachment
        Me.lycItemHyperLinkAttachment.Location = New System.Drawing.Point(0, 104)
        Me.lycItemHyperLinkAttachment.Size = New System.Drawing.Size(380, 26)
        Me.lycItemHyperLinkAttachment.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycItemHyperLinkAttachment)
        Me.lycItemSpinEdit3.Control = Me.spnReserveCol13
        Me.lycItemSpinEdit3.Location = New System.Drawing.Point(380, 104)
        Me.lycItemSpinEdit3.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit3.Text = "Reserve Col13"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit3)
        Me.LayoutControlItem14.Control = Me.dtpReserveCol9
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem14.Text = "Reserve Col9"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem14)
        Me.lycItemSpinEdit4.Control = Me.spnReserveCol14
        Me.lycItemSpinEdit4.Location = New System.Drawing.Point(380, 130)
        Me.lycItemSpinEdit4.Size = New System.Drawing.Size(380, 26)
        Me.lycItemSpinEdit4.Text = "Reserve Col14"
        Me.LayoutControlGroup1.AddItem(Me.lycItemSpinEdit4)
        Me.LayoutControlItem27.Control = Me.txtSearchGrnNo
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem27.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem27.Text = "Search Grn No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem27)
        Me.LayoutControlItem32.Control = Me.txtFaxNo
        Me.LayoutControlItem32.Location = New System.Drawing.Point(380, 156)
        Me.LayoutControlItem32.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem32.Text = "Fax No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem32)
        Me.LayoutControlItem8.Control = Me.ChkShipSameBill
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem8)
        Me.LayoutControlItem26.Control = Me.LabelControl4
        Me.LayoutControlItem26.Location = New System.Drawing.Point(380, 182)
        Me.LayoutControlItem26.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem26.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem26)
        Me.LayoutControlItem36.Control = Me.lblLine
        Me.LayoutControlItem36.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem36.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem36)
        Me.LayoutControlItem29.Control = Me.glkSerial
        Me.LayoutControlItem29.Location = New System.Drawing.Point(380, 208)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem29.Text = "Serial"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem29)
        Me.LayoutControlItem18.Control = Me.dtTxnDate
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 234)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem18.Text = "Txn Date"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem18)
        Me.LayoutControlItem9.Control = Me.txtStatus
        Me.LayoutControlItem9.Location = New System.Drawing.Point(380, 234)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem9.Text = "Status"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem9)
        Me.LayoutControlItem5.Control = Me.txtTxnNo
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 260)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem5.Text = "Txn No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem5)
        Me.LayoutControlItem43.Control = Me.txtPoNo
        Me.LayoutControlItem43.Location = New System.Drawing.Point(380, 260)
        Me.LayoutControlItem43.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem43.Text = "Po No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem43)
        Me.LayoutControlItem44.Control = Me.txtSuppTelNo
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem44.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem44.Text = "Supp Tel No"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem44)
        Me.lycR12.Control = Me.spnReserveCol12
        Me.lycR12.Location = New System.Drawing.Point(380, 286)
        Me.lycR12.Size = New System.Drawing.Size(380, 26)
        Me.lycR12.Text = "Reserve Col12"
        Me.LayoutControlGroup1.AddItem(Me.lycR12)
        Me.LayoutControlItem45.Control = Me.spnReserveCol11
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem45.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem45.Text = "Reserve Col11"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem45)
        Me.LayoutControlItem2.Control = Me.dtpReserveCol10
        Me.LayoutControlItem2.Location = New System.Drawing.Point(380, 312)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(380, 26)
        Me.LayoutControlItem2.Text = "Reserve Col10"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem2)
        Me.lycR8.Control = Me.txtReserveCol8
        Me.lycR8.Location = New System.Drawing.Point(0, 338)
        Me.lycR8.Size = New System.Drawing.Size(380, 26)
        Me.lycR8.Text = "Reserve Col8"
        Me.LayoutControlGroup1.AddItem(Me.lycR8)
        Me.lycR7.Control = Me.txtReserveCol7
        Me.lycR7.Location = New System.Drawing.Point(380, 338)
        Me.lycR7.Size = New System.Drawing.Size(380, 26)
        Me.lycR7.Text = "Reserve Col7"
        Me.LayoutControlGroup1.AddItem(Me.lycR7)
        Me.lycR6.Control = Me.txtReserveCol6
        Me.lycR6.Location = New System.Drawing.Point(0, 364)
        Me.lycR6.Size = New System.Drawing.Size(380, 26)
        Me.lycR6.Text = "Reserve Col6"
        Me.LayoutControlGroup1.AddItem(Me.lycR6)
        Me.lycR5.Control = Me.txtReserveCol5
        Me.lycR5.Location = New System.Drawing.Point(380, 364)
        Me.lycR5.Size = New System.Drawing.Size(380, 26)
        Me.lycR5.Text = "Reserve Col5"
        Me.LayoutControlGroup1.AddItem(Me.lycR5)
        Me.lycR4.Control = Me.txtReserveCol4
        Me.lycR4.Location = New System.Drawing.Point(0, 390)
        Me.lycR4.Size = New System.Drawing.Size(380, 26)
        Me.lycR4.Text = "Reserve Col4"
        Me.LayoutControlGroup1.AddItem(Me.lycR4)
        Me.lycR3.Control = Me.txtReserveCol3
        Me.lycR3.Location = New System.Drawing.Point(380, 390)
        Me.lycR3.Size = New System.Drawing.Size(380, 26)
        Me.lycR3.Text = "Reserve Col3"
        Me.LayoutControlGroup1.AddItem(Me.lycR3)
        Me.lycR2.Control = Me.txtReserveCol2
        Me.lycR2.Location = New System.Drawing.Point(0, 416)
        Me.lycR2.Size = New System.Drawing.Size(380, 26)
        Me.lycR2.Text = "Reserve Col2"
        Me.LayoutControlGroup1.AddItem(Me.lycR2)
        Me.lycR1.Control = Me.txtReserveCol1
        Me.lycR1.Location = New System.Drawing.Point(380, 416)
        Me.lycR1.Size = New System.Drawing.Size(380, 26)
        Me.lycR1.Text = "Reserve Col1"
        Me.LayoutControlGroup1.AddItem(Me.lycR1)
        Me.LayoutControlItem21.Control = Me.MemoReserveCol15
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 442)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem21.Text = "Reserve Col15"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem21)
        Me.LayoutControlItem20.Control = Me.MemoRemark
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 502)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem20.Text = "Remark"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem20)
        Me.LayoutControlItem3.Control = Me.MemoAddress
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 562)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(760, 60)
        Me.LayoutControlItem3.Text = "Address"
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem3)
        Me.LayoutControlItem16.Control = Me.XtraTabControl1
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 622)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(760, 220)
        Me.LayoutControlItem16.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem16)
        Me.lycEditDoc.Control = Me.cmdEditDoc
        Me.lycEditDoc.Location = New System.Drawing.Point(0, 842)
        Me.lycEditDoc.Size = New System.Drawing.Size(95, 26)
        Me.lycEditDoc.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.lycEditDoc)
        Me.LayoutControlItem10.Control = Me.cmdSupplierFil
        Me.LayoutControlItem10.Location = New System.Drawing.Point(95, 842)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem10.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem10)
        Me.LayoutControlItem28.Control = Me.cmdClose
        Me.LayoutControlItem28.Location = New System.Drawing.Point(190, 842)
        Me.LayoutControlItem28.Size = New System.Drawing.Size(95, 26)
        Me.LayoutControlItem28.TextVisible = False
        Me.LayoutControlGroup1.AddItem(Me.LayoutControlItem28)
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdShowCustForm, .Name = "lcicmdShowCustForm", .Location = New System.Drawing.Point(285, 842), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdPrint, .Name = "lcicmdPrint", .Location = New System.Drawing.Point(380, 842), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdClear, .Name = "lcicmdClear", .Location = New System.Drawing.Point(475, 842), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdMultiScan, .Name = "lcicmdMultiScan", .Location = New System.Drawing.Point(570, 842), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdSave, .Name = "lcicmdSave", .Location = New System.Drawing.Point(665, 842), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdEditColName, .Name = "lcicmdEditColName", .Location = New System.Drawing.Point(0, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdConfirm, .Name = "lcicmdConfirm", .Location = New System.Drawing.Point(95, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.AddItem(New DevExpress.XtraLayout.LayoutControlItem() With {.Control = Me.cmdVoid, .Name = "lcicmdVoid", .Location = New System.Drawing.Point(190, 868), .Size = New System.Drawing.Size(95, 26), .Text = "", .TextVisible = False})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(760, 894)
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
        ' XtraFrmGoodsReturn
        '
        Me.ClientSize = New System.Drawing.Size(1040, 914)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmGoodsReturn"
        ' the form's handlers that name no Handles clause
        AddHandler Me.Load, AddressOf Me.XtraFrmGoodsReturn_Load
        AddHandler Me.FormClosing, AddressOf Me.XtraFrmGoodsReturn_FormClosing
        Me.ResumeLayout(False)
    End Sub

End Class

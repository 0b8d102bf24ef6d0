Partial Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents dm As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpnlRelease As DevExpress.XtraBars.Docking.DockPanel
	Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents check As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reserve_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_desc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents serial_no As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lct_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reserve_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents unlock_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents remark As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents dpnl As DevExpress.XtraBars.Docking.DockPanel
	Friend WithEvents ControlContainer1 As DevExpress.XtraBars.Docking.ControlContainer
	Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
	Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents lyctlOther As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents lyctltxtReserveCol1 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents lyctlRemark As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents lyctlFilter As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents lycRDockPanel As DevExpress.XtraLayout.LayoutControl
	Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents txtRLotNo As DevExpress.XtraEditors.TextEdit
	Friend WithEvents cmdRAdvFilter As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents cmdRFind As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents lycmdAdvFilter As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents lycmdFindIt As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents cmdRFilter As DevExpress.XtraEditors.SimpleButton
	Friend WithEvents txtRReserveCol8 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol7 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol6 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol5 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol1 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol4 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol3 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents txtRReserveCol2 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents memoRRmk As DevExpress.XtraEditors.MemoEdit

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.dm = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dpnlRelease = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.cboRTxnNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cboRItemCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdRFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRFind = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRAdvFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdShowCustFormDP = New DevExpress.XtraEditors.SimpleButton
        Me.txtRSerialNo = New DevExpress.XtraEditors.TextEdit
        Me.txtRLotNo = New DevExpress.XtraEditors.TextEdit
        Me.txtRBatchNo = New DevExpress.XtraEditors.TextEdit
        Me.txtROrderNo = New DevExpress.XtraEditors.TextEdit
        Me.txtROurDONo = New DevExpress.XtraEditors.TextEdit
        Me.txtRVendorDONo = New DevExpress.XtraEditors.TextEdit
        Me.txtROurPONo = New DevExpress.XtraEditors.TextEdit
        Me.txtRCustPONO = New DevExpress.XtraEditors.TextEdit
        Me.txtROurInvoiceNo = New DevExpress.XtraEditors.TextEdit
        Me.txtRVendorInvoiceNo = New DevExpress.XtraEditors.TextEdit
        Me.txtRItemGroup = New DevExpress.XtraEditors.TextEdit
        Me.txtRItemCategory = New DevExpress.XtraEditors.TextEdit
        Me.txtRItemSpec = New DevExpress.XtraEditors.TextEdit
        Me.txtRItemEPC = New DevExpress.XtraEditors.TextEdit
        Me.txtRRemark = New DevExpress.XtraEditors.TextEdit
        Me.lycRDockPanel = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem45 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lytxtLotNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycBatchNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem44 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem43 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemEPC = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycmdFindIt = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycmdAdvFilter = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRelease = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPickRls = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintLbl = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintList = New DevExpress.XtraEditors.SimpleButton
        Me.cmdHistory = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.chkAll = New DevExpress.XtraEditors.CheckEdit
        Me.lblTotalQty = New DevExpress.XtraEditors.LabelControl
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol2 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol3 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol4 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol5 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol6 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol7 = New DevExpress.XtraEditors.TextEdit
        Me.txtRReserveCol8 = New DevExpress.XtraEditors.TextEdit
        Me.chkRReserveCol9 = New DevExpress.XtraEditors.CheckEdit
        Me.chkRReserveCol10 = New DevExpress.XtraEditors.CheckEdit
        Me.dtpRReserveCol11 = New DevExpress.XtraEditors.DateEdit
        Me.dtpRReserveCol12 = New DevExpress.XtraEditors.DateEdit
        Me.spnRReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.spnRReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.memoRReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.memoRRmk = New DevExpress.XtraEditors.MemoEdit
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.check = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reserve_id = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reserve_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_code = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_desc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.serial_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.lct_code = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reserve_qty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.unlock_qty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.uom = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txn_task = New DevExpress.XtraGrid.Columns.GridColumn
        Me.remark = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lyTxnNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyctltxtReserveCol1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyChkBox1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyChkBox2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyDateTime1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyDatetime2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lySpinEdit1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lySpinEdit2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lyMemo1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyRmk = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyCheckAll = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyGrandTotal = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyRelease = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyPickRelease = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyPrintList = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyHistory = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyStkReleaseDetails = New DevExpress.XtraLayout.LayoutControlItem
        'dm
        Me.dm.Controller = Me.BarAndDockingController1
        Me.dm.Form = Me
        Me.dm.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dpnlRelease})
        'dpnlRelease
        Me.dpnlRelease.Name = "dpnlRelease"
        Me.dpnlRelease.Text = "Search by"
        Me.dpnlRelease.Controls.Add(Me.DockPanel1_Container)
        Me.dpnlRelease.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dpnlRelease.Options.ShowCloseButton = False
        Me.dpnlRelease.Size = New System.Drawing.Size(280, 720)
        'DockPanel1_Container
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Controls.Add(Me.lycRDockPanel)
        'cboRTxnNo
        Me.cboRTxnNo.Name = "cboRTxnNo"
        Me.cboRTxnNo.Properties.View = Me.GridView2
        'GridView2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsView.ShowGroupPanel = False
        'cboRItemCode
        Me.cboRItemCode.Name = "cboRItemCode"
        Me.cboRItemCode.Properties.View = Me.GridView1
        'GridView1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        'cmdRFilter
        Me.cmdRFilter.Name = "cmdRFilter"
        Me.cmdRFilter.Text = "..."
        Me.cmdRFilter.SuperTip = New DevExpress.Utils.SuperToolTip
        'cmdRFind
        Me.cmdRFind.Name = "cmdRFind"
        Me.cmdRFind.Text = "Search"
        'cmdRAdvFilter
        Me.cmdRAdvFilter.Name = "cmdRAdvFilter"
        Me.cmdRAdvFilter.Text = "Advanced Search"
        'cmdShowCustFormDP
        Me.cmdShowCustFormDP.Name = "cmdShowCustFormDP"
        Me.cmdShowCustFormDP.Text = "Customize"
        'txtRSerialNo
        Me.txtRSerialNo.Name = "txtRSerialNo"
        'txtRLotNo
        Me.txtRLotNo.Name = "txtRLotNo"
        'txtRBatchNo
        Me.txtRBatchNo.Name = "txtRBatchNo"
        'txtROrderNo
        Me.txtROrderNo.Name = "txtROrderNo"
        'txtROurDONo
        Me.txtROurDONo.Name = "txtROurDONo"
        'txtRVendorDONo
        Me.txtRVendorDONo.Name = "txtRVendorDONo"
        'txtROurPONo
        Me.txtROurPONo.Name = "txtROurPONo"
        'txtRCustPONO
        Me.txtRCustPONO.Name = "txtRCustPONO"
        'txtROurInvoiceNo
        Me.txtROurInvoiceNo.Name = "txtROurInvoiceNo"
        'txtRVendorInvoiceNo
        Me.txtRVendorInvoiceNo.Name = "txtRVendorInvoiceNo"
        'txtRItemGroup
        Me.txtRItemGroup.Name = "txtRItemGroup"
        'txtRItemCategory
        Me.txtRItemCategory.Name = "txtRItemCategory"
        'txtRItemSpec
        Me.txtRItemSpec.Name = "txtRItemSpec"
        'txtRItemEPC
        Me.txtRItemEPC.Name = "txtRItemEPC"
        'txtRRemark
        Me.txtRRemark.Name = "txtRRemark"
        'lycRDockPanel
        Me.lycRDockPanel.Controls.Add(Me.cboRTxnNo)
        Me.lycRDockPanel.Controls.Add(Me.cboRItemCode)
        Me.lycRDockPanel.Controls.Add(Me.cmdRFilter)
        Me.lycRDockPanel.Controls.Add(Me.txtRSerialNo)
        Me.lycRDockPanel.Controls.Add(Me.txtRLotNo)
        Me.lycRDockPanel.Controls.Add(Me.txtRBatchNo)
        Me.lycRDockPanel.Controls.Add(Me.txtROrderNo)
        Me.lycRDockPanel.Controls.Add(Me.txtROurDONo)
        Me.lycRDockPanel.Controls.Add(Me.txtRVendorDONo)
        Me.lycRDockPanel.Controls.Add(Me.txtROurPONo)
        Me.lycRDockPanel.Controls.Add(Me.txtRCustPONO)
        Me.lycRDockPanel.Controls.Add(Me.txtROurInvoiceNo)
        Me.lycRDockPanel.Controls.Add(Me.txtRVendorInvoiceNo)
        Me.lycRDockPanel.Controls.Add(Me.txtRItemGroup)
        Me.lycRDockPanel.Controls.Add(Me.txtRItemCategory)
        Me.lycRDockPanel.Controls.Add(Me.txtRItemSpec)
        Me.lycRDockPanel.Controls.Add(Me.txtRItemEPC)
        Me.lycRDockPanel.Controls.Add(Me.txtRRemark)
        Me.lycRDockPanel.Controls.Add(Me.cmdRFind)
        Me.lycRDockPanel.Controls.Add(Me.cmdRAdvFilter)
        Me.lycRDockPanel.Controls.Add(Me.cmdShowCustFormDP)
        Me.lycRDockPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycRDockPanel.Name = "lycRDockPanel"
        Me.lycRDockPanel.Root = Me.LayoutControlGroup2
        Me.lycRDockPanel.Size = New System.Drawing.Size(270, 480)
        'LayoutControlGroup2
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem45, Me.LayoutControlItem7, Me.LayoutControlItem1, Me.LayoutControlItem31, Me.lytxtLotNo, Me.lycBatchNo, Me.LayoutControlItem44, Me.LayoutControlItem43, Me.LayoutControlItem42, Me.LayoutControlItem41, Me.LayoutControlItem40, Me.LayoutControlItem39, Me.LayoutControlItem38, Me.LayoutControlItem34, Me.LayoutControlItem27, Me.LayoutControlItem33, Me.lycItemEPC, Me.LayoutControlItem32, Me.lycmdFindIt, Me.lycmdAdvFilter, Me.LayoutControlItem9, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(270, 480)
        Me.LayoutControlGroup2.TextVisible = False
        'LayoutControlItem45
        Me.LayoutControlItem45.Control = Me.cboRTxnNo
        Me.LayoutControlItem45.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem45.Name = "LayoutControlItem45"
        Me.LayoutControlItem45.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem45.Text = "Txn No"
        Me.LayoutControlItem45.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem7
        Me.LayoutControlItem7.Control = Me.cboRItemCode
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(230, 24)
        Me.LayoutControlItem7.Text = "Item Code"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem1
        Me.LayoutControlItem1.Control = Me.cmdRFilter
        Me.LayoutControlItem1.Location = New System.Drawing.Point(230, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(40, 24)
        Me.LayoutControlItem1.TextVisible = False
        'LayoutControlItem31
        Me.LayoutControlItem31.Control = Me.txtRSerialNo
        Me.LayoutControlItem31.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem31.Text = "Serial No"
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(90, 14)
        'lytxtLotNo
        Me.lytxtLotNo.Control = Me.txtRLotNo
        Me.lytxtLotNo.Location = New System.Drawing.Point(0, 72)
        Me.lytxtLotNo.Name = "lytxtLotNo"
        Me.lytxtLotNo.Size = New System.Drawing.Size(270, 24)
        Me.lytxtLotNo.Text = "Lot No"
        Me.lytxtLotNo.TextSize = New System.Drawing.Size(90, 14)
        'lycBatchNo
        Me.lycBatchNo.Control = Me.txtRBatchNo
        Me.lycBatchNo.Location = New System.Drawing.Point(0, 96)
        Me.lycBatchNo.Name = "lycBatchNo"
        Me.lycBatchNo.Size = New System.Drawing.Size(270, 24)
        Me.lycBatchNo.Text = "Batch No"
        Me.lycBatchNo.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem44
        Me.LayoutControlItem44.Control = Me.txtROrderNo
        Me.LayoutControlItem44.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem44.Name = "LayoutControlItem44"
        Me.LayoutControlItem44.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem44.Text = "Order No"
        Me.LayoutControlItem44.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem43
        Me.LayoutControlItem43.Control = Me.txtROurDONo
        Me.LayoutControlItem43.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem43.Name = "LayoutControlItem43"
        Me.LayoutControlItem43.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem43.Text = "Our DO No"
        Me.LayoutControlItem43.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem42
        Me.LayoutControlItem42.Control = Me.txtRVendorDONo
        Me.LayoutControlItem42.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem42.Text = "Vendor DO No"
        Me.LayoutControlItem42.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem41
        Me.LayoutControlItem41.Control = Me.txtROurPONo
        Me.LayoutControlItem41.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem41.Text = "Our PO No"
        Me.LayoutControlItem41.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem40
        Me.LayoutControlItem40.Control = Me.txtRCustPONO
        Me.LayoutControlItem40.Location = New System.Drawing.Point(0, 216)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem40.Text = "Customer PO No"
        Me.LayoutControlItem40.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem39
        Me.LayoutControlItem39.Control = Me.txtROurInvoiceNo
        Me.LayoutControlItem39.Location = New System.Drawing.Point(0, 240)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem39.Text = "Our Invoice No"
        Me.LayoutControlItem39.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem38
        Me.LayoutControlItem38.Control = Me.txtRVendorInvoiceNo
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 264)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem38.Text = "Vendor Invoice No"
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem34
        Me.LayoutControlItem34.Control = Me.txtRItemGroup
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 288)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem34.Text = "Item Group"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem27
        Me.LayoutControlItem27.Control = Me.txtRItemCategory
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 312)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem27.Text = "Item Category"
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem33
        Me.LayoutControlItem33.Control = Me.txtRItemSpec
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem33.Text = "Item Spec"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(90, 14)
        'lycItemEPC
        Me.lycItemEPC.Control = Me.txtRItemEPC
        Me.lycItemEPC.Location = New System.Drawing.Point(0, 360)
        Me.lycItemEPC.Name = "lycItemEPC"
        Me.lycItemEPC.Size = New System.Drawing.Size(270, 24)
        Me.lycItemEPC.Text = "Item EPC"
        Me.lycItemEPC.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem32
        Me.LayoutControlItem32.Control = Me.txtRRemark
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 384)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem32.Text = "Remark"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(90, 14)
        'lycmdFindIt
        Me.lycmdFindIt.Control = Me.cmdRFind
        Me.lycmdFindIt.Location = New System.Drawing.Point(0, 408)
        Me.lycmdFindIt.Name = "lycmdFindIt"
        Me.lycmdFindIt.Size = New System.Drawing.Size(135, 26)
        Me.lycmdFindIt.TextVisible = False
        'lycmdAdvFilter
        Me.lycmdAdvFilter.Control = Me.cmdRAdvFilter
        Me.lycmdAdvFilter.Location = New System.Drawing.Point(135, 408)
        Me.lycmdAdvFilter.Name = "lycmdAdvFilter"
        Me.lycmdAdvFilter.Size = New System.Drawing.Size(135, 26)
        Me.lycmdAdvFilter.TextVisible = False
        'LayoutControlItem9
        Me.LayoutControlItem9.Control = Me.cmdShowCustFormDP
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 434)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(270, 26)
        Me.LayoutControlItem9.TextVisible = False
        'EmptySpaceItem1
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 460)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(270, 20)
        'cmdShowCustForm
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Customize"
        'cmdRelease
        Me.cmdRelease.Name = "cmdRelease"
        Me.cmdRelease.Text = "Release"
        'cmdPickRls
        Me.cmdPickRls.Name = "cmdPickRls"
        Me.cmdPickRls.Text = "Pick && Release"
        'cmdPrintLbl
        Me.cmdPrintLbl.Name = "cmdPrintLbl"
        Me.cmdPrintLbl.Text = "Print Label"
        'cmdPrintList
        Me.cmdPrintList.Name = "cmdPrintList"
        Me.cmdPrintList.Text = "Print List"
        'cmdHistory
        Me.cmdHistory.Name = "cmdHistory"
        Me.cmdHistory.Text = "History"
        'cmdClear
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        'cmdClose
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        'chkAll
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Text = "Select All"
        'lblTotalQty
        Me.lblTotalQty.Name = "lblTotalQty"
        Me.lblTotalQty.Text = "0"
        'txtTxnNo
        Me.txtTxnNo.Name = "txtTxnNo"
        Me.txtTxnNo.Properties.ReadOnly = True
        'txtRReserveCol1
        Me.txtRReserveCol1.Name = "txtRReserveCol1"
        'txtRReserveCol2
        Me.txtRReserveCol2.Name = "txtRReserveCol2"
        'txtRReserveCol3
        Me.txtRReserveCol3.Name = "txtRReserveCol3"
        'txtRReserveCol4
        Me.txtRReserveCol4.Name = "txtRReserveCol4"
        'txtRReserveCol5
        Me.txtRReserveCol5.Name = "txtRReserveCol5"
        'txtRReserveCol6
        Me.txtRReserveCol6.Name = "txtRReserveCol6"
        'txtRReserveCol7
        Me.txtRReserveCol7.Name = "txtRReserveCol7"
        'txtRReserveCol8
        Me.txtRReserveCol8.Name = "txtRReserveCol8"
        'chkRReserveCol9
        Me.chkRReserveCol9.Name = "chkRReserveCol9"
        Me.chkRReserveCol9.Text = "Reserve Col 9"
        'chkRReserveCol10
        Me.chkRReserveCol10.Name = "chkRReserveCol10"
        Me.chkRReserveCol10.Text = "Reserve Col 10"
        'dtpRReserveCol11
        Me.dtpRReserveCol11.Name = "dtpRReserveCol11"
        'dtpRReserveCol12
        Me.dtpRReserveCol12.Name = "dtpRReserveCol12"
        'spnRReserveCol13
        Me.spnRReserveCol13.Name = "spnRReserveCol13"
        'spnRReserveCol14
        Me.spnRReserveCol14.Name = "spnRReserveCol14"
        'memoRReserveCol15
        Me.memoRReserveCol15.Name = "memoRReserveCol15"
        'memoRRmk
        Me.memoRRmk.Name = "memoRRmk"
        'gc
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        'gv
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.check, Me.reserve_id, Me.reserve_no, Me.item_code, Me.item_desc, Me.serial_no, Me.lct_code, Me.reserve_qty, Me.unlock_qty, Me.uom, Me.txn_task, Me.remark, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        'check
        Me.check.Caption = ""
        Me.check.ColumnEdit = Me.Repcheck
        Me.check.FieldName = "Select"
        Me.check.Name = "check"
        Me.check.Visible = True
        Me.check.VisibleIndex = 0
        'reserve_id
        Me.reserve_id.Caption = "Reserve ID"
        Me.reserve_id.FieldName = "Reserve_Inv_ID"
        Me.reserve_id.Name = "reserve_id"
        'reserve_no
        Me.reserve_no.Caption = "Reserve No"
        Me.reserve_no.FieldName = "Reserve_No"
        Me.reserve_no.Name = "reserve_no"
        Me.reserve_no.Visible = True
        Me.reserve_no.VisibleIndex = 1
        'item_code
        Me.item_code.Caption = "Item Code"
        Me.item_code.FieldName = "Reserve_Inv_Item_Code"
        Me.item_code.Name = "item_code"
        Me.item_code.Visible = True
        Me.item_code.VisibleIndex = 2
        'item_desc
        Me.item_desc.Caption = "Description"
        Me.item_desc.FieldName = "Item_Desc"
        Me.item_desc.Name = "item_desc"
        Me.item_desc.Visible = True
        Me.item_desc.VisibleIndex = 3
        'serial_no
        Me.serial_no.Caption = "Serial No"
        Me.serial_no.FieldName = "Serial_No"
        Me.serial_no.Name = "serial_no"
        Me.serial_no.Visible = True
        Me.serial_no.VisibleIndex = 4
        'lct_code
        Me.lct_code.Caption = "Location"
        Me.lct_code.FieldName = "Serial_Location"
        Me.lct_code.Name = "lct_code"
        Me.lct_code.Visible = True
        Me.lct_code.VisibleIndex = 5
        'reserve_qty
        Me.reserve_qty.Caption = "Reserve Qty"
        Me.reserve_qty.FieldName = "Reserve_Inv_Qty"
        Me.reserve_qty.Name = "reserve_qty"
        Me.reserve_qty.Visible = True
        Me.reserve_qty.VisibleIndex = 6
        'unlock_qty
        Me.unlock_qty.Caption = "Release Qty"
        Me.unlock_qty.FieldName = "ReleaseQty"
        Me.unlock_qty.Name = "unlock_qty"
        Me.unlock_qty.Visible = True
        Me.unlock_qty.VisibleIndex = 7
        'uom
        Me.uom.Caption = "UOM"
        Me.uom.FieldName = "Reserve_Inv_Uom"
        Me.uom.Name = "uom"
        Me.uom.Visible = True
        Me.uom.VisibleIndex = 8
        'txn_task
        Me.txn_task.Caption = "Txn Task"
        Me.txn_task.FieldName = "TxnTask"
        Me.txn_task.Name = "txn_task"
        Me.txn_task.Visible = True
        Me.txn_task.VisibleIndex = 9
        'remark
        Me.remark.Caption = "Remark"
        Me.remark.FieldName = "Item_Remark"
        Me.remark.Name = "remark"
        Me.remark.Visible = True
        Me.remark.VisibleIndex = 10
        'GridColumn1
        Me.GridColumn1.Caption = "Column 1"
        Me.GridColumn1.FieldName = "GridColumn1"
        Me.GridColumn1.Name = "GridColumn1"
        'GridColumn2
        Me.GridColumn2.Caption = "Column 2"
        Me.GridColumn2.FieldName = "GridColumn2"
        Me.GridColumn2.Name = "GridColumn2"
        'GridColumn3
        Me.GridColumn3.Caption = "Column 3"
        Me.GridColumn3.FieldName = "GridColumn3"
        Me.GridColumn3.Name = "GridColumn3"
        'GridColumn4
        Me.GridColumn4.Caption = "Column 4"
        Me.GridColumn4.FieldName = "GridColumn4"
        Me.GridColumn4.Name = "GridColumn4"
        'GridColumn5
        Me.GridColumn5.Caption = "Column 5"
        Me.GridColumn5.FieldName = "GridColumn5"
        Me.GridColumn5.Name = "GridColumn5"
        'GridColumn6
        Me.GridColumn6.Caption = "Column 6"
        Me.GridColumn6.FieldName = "GridColumn6"
        Me.GridColumn6.Name = "GridColumn6"
        'GridColumn7
        Me.GridColumn7.Caption = "Column 7"
        Me.GridColumn7.FieldName = "GridColumn7"
        Me.GridColumn7.Name = "GridColumn7"
        'GridColumn8
        Me.GridColumn8.Caption = "Column 8"
        Me.GridColumn8.FieldName = "GridColumn8"
        Me.GridColumn8.Name = "GridColumn8"
        'GridColumn9
        Me.GridColumn9.Caption = "Column 9"
        Me.GridColumn9.FieldName = "GridColumn9"
        Me.GridColumn9.Name = "GridColumn9"
        'GridColumn10
        Me.GridColumn10.Caption = "Column 10"
        Me.GridColumn10.FieldName = "GridColumn10"
        Me.GridColumn10.Name = "GridColumn10"
        'GridColumn11
        Me.GridColumn11.Caption = "Column 11"
        Me.GridColumn11.FieldName = "GridColumn11"
        Me.GridColumn11.Name = "GridColumn11"
        'GridColumn12
        Me.GridColumn12.Caption = "Column 12"
        Me.GridColumn12.FieldName = "GridColumn12"
        Me.GridColumn12.Name = "GridColumn12"
        'GridColumn13
        Me.GridColumn13.Caption = "Column 13"
        Me.GridColumn13.FieldName = "GridColumn13"
        Me.GridColumn13.Name = "GridColumn13"
        'GridColumn14
        Me.GridColumn14.Caption = "Column 14"
        Me.GridColumn14.FieldName = "GridColumn14"
        Me.GridColumn14.Name = "GridColumn14"
        'Repcheck
        Me.Repcheck.Name = "Repcheck"
        Me.Repcheck.AutoHeight = False
        'lycMain
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.txtRReserveCol1)
        Me.lycMain.Controls.Add(Me.txtRReserveCol2)
        Me.lycMain.Controls.Add(Me.txtRReserveCol3)
        Me.lycMain.Controls.Add(Me.txtRReserveCol4)
        Me.lycMain.Controls.Add(Me.txtRReserveCol5)
        Me.lycMain.Controls.Add(Me.txtRReserveCol6)
        Me.lycMain.Controls.Add(Me.txtRReserveCol7)
        Me.lycMain.Controls.Add(Me.txtRReserveCol8)
        Me.lycMain.Controls.Add(Me.chkRReserveCol9)
        Me.lycMain.Controls.Add(Me.chkRReserveCol10)
        Me.lycMain.Controls.Add(Me.dtpRReserveCol11)
        Me.lycMain.Controls.Add(Me.dtpRReserveCol12)
        Me.lycMain.Controls.Add(Me.spnRReserveCol13)
        Me.lycMain.Controls.Add(Me.spnRReserveCol14)
        Me.lycMain.Controls.Add(Me.memoRReserveCol15)
        Me.lycMain.Controls.Add(Me.memoRRmk)
        Me.lycMain.Controls.Add(Me.chkAll)
        Me.lycMain.Controls.Add(Me.lblTotalQty)
        Me.lycMain.Controls.Add(Me.cmdRelease)
        Me.lycMain.Controls.Add(Me.cmdPickRls)
        Me.lycMain.Controls.Add(Me.cmdPrintLbl)
        Me.lycMain.Controls.Add(Me.cmdPrintList)
        Me.lycMain.Controls.Add(Me.cmdHistory)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup3
        Me.lycMain.Size = New System.Drawing.Size(900, 544)
        'LayoutControlGroup3
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyTxnNo, Me.LayoutControlItem10, Me.lyctltxtReserveCol1, Me.LayoutControlItem24, Me.LayoutControlItem23, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem28, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.lyChkBox1, Me.lyChkBox2, Me.lyDateTime1, Me.lyDatetime2, Me.lySpinEdit1, Me.lySpinEdit2, Me.EmptySpaceItem2, Me.lyMemo1, Me.lyRmk, Me.lyCheckAll, Me.lyGrandTotal, Me.lyRelease, Me.lyPickRelease, Me.LayoutControlItem11, Me.lyPrintList, Me.lyHistory, Me.lyClear, Me.lyClose, Me.lyStkReleaseDetails})
        Me.LayoutControlGroup3.Name = "Root"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(900, 544)
        Me.LayoutControlGroup3.TextVisible = False
        'lyTxnNo
        Me.lyTxnNo.Control = Me.txtTxnNo
        Me.lyTxnNo.Location = New System.Drawing.Point(0, 0)
        Me.lyTxnNo.Name = "lyTxnNo"
        Me.lyTxnNo.Size = New System.Drawing.Size(600, 24)
        Me.lyTxnNo.Text = "Txn No"
        Me.lyTxnNo.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem10
        Me.LayoutControlItem10.Control = Me.cmdShowCustForm
        Me.LayoutControlItem10.Location = New System.Drawing.Point(600, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem10.TextVisible = False
        'lyctltxtReserveCol1
        Me.lyctltxtReserveCol1.Control = Me.txtRReserveCol1
        Me.lyctltxtReserveCol1.Location = New System.Drawing.Point(0, 24)
        Me.lyctltxtReserveCol1.Name = "lyctltxtReserveCol1"
        Me.lyctltxtReserveCol1.Size = New System.Drawing.Size(300, 24)
        Me.lyctltxtReserveCol1.Text = "Reserve Col 1"
        Me.lyctltxtReserveCol1.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem24
        Me.LayoutControlItem24.Control = Me.txtRReserveCol2
        Me.LayoutControlItem24.Location = New System.Drawing.Point(300, 24)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem24.Text = "Reserve Col 2"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem23
        Me.LayoutControlItem23.Control = Me.txtRReserveCol3
        Me.LayoutControlItem23.Location = New System.Drawing.Point(600, 24)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem23.Text = "Reserve Col 3"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem25
        Me.LayoutControlItem25.Control = Me.txtRReserveCol4
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem25.Text = "Reserve Col 4"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem26
        Me.LayoutControlItem26.Control = Me.txtRReserveCol5
        Me.LayoutControlItem26.Location = New System.Drawing.Point(300, 48)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem26.Text = "Reserve Col 5"
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem28
        Me.LayoutControlItem28.Control = Me.txtRReserveCol6
        Me.LayoutControlItem28.Location = New System.Drawing.Point(600, 48)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem28.Text = "Reserve Col 6"
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem29
        Me.LayoutControlItem29.Control = Me.txtRReserveCol7
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem29.Text = "Reserve Col 7"
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem30
        Me.LayoutControlItem30.Control = Me.txtRReserveCol8
        Me.LayoutControlItem30.Location = New System.Drawing.Point(300, 72)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem30.Text = "Reserve Col 8"
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(90, 14)
        'lyChkBox1
        Me.lyChkBox1.Control = Me.chkRReserveCol9
        Me.lyChkBox1.Location = New System.Drawing.Point(600, 72)
        Me.lyChkBox1.Name = "lyChkBox1"
        Me.lyChkBox1.Size = New System.Drawing.Size(300, 24)
        Me.lyChkBox1.TextVisible = False
        'lyChkBox2
        Me.lyChkBox2.Control = Me.chkRReserveCol10
        Me.lyChkBox2.Location = New System.Drawing.Point(0, 96)
        Me.lyChkBox2.Name = "lyChkBox2"
        Me.lyChkBox2.Size = New System.Drawing.Size(300, 24)
        Me.lyChkBox2.TextVisible = False
        'lyDateTime1
        Me.lyDateTime1.Control = Me.dtpRReserveCol11
        Me.lyDateTime1.Location = New System.Drawing.Point(300, 96)
        Me.lyDateTime1.Name = "lyDateTime1"
        Me.lyDateTime1.Size = New System.Drawing.Size(300, 24)
        Me.lyDateTime1.Text = "Reserve Col 11"
        Me.lyDateTime1.TextSize = New System.Drawing.Size(90, 14)
        'lyDatetime2
        Me.lyDatetime2.Control = Me.dtpRReserveCol12
        Me.lyDatetime2.Location = New System.Drawing.Point(600, 96)
        Me.lyDatetime2.Name = "lyDatetime2"
        Me.lyDatetime2.Size = New System.Drawing.Size(300, 24)
        Me.lyDatetime2.Text = "Reserve Col 12"
        Me.lyDatetime2.TextSize = New System.Drawing.Size(90, 14)
        'lySpinEdit1
        Me.lySpinEdit1.Control = Me.spnRReserveCol13
        Me.lySpinEdit1.Location = New System.Drawing.Point(0, 120)
        Me.lySpinEdit1.Name = "lySpinEdit1"
        Me.lySpinEdit1.Size = New System.Drawing.Size(300, 24)
        Me.lySpinEdit1.Text = "Reserve Col 13"
        Me.lySpinEdit1.TextSize = New System.Drawing.Size(90, 14)
        'lySpinEdit2
        Me.lySpinEdit2.Control = Me.spnRReserveCol14
        Me.lySpinEdit2.Location = New System.Drawing.Point(300, 120)
        Me.lySpinEdit2.Name = "lySpinEdit2"
        Me.lySpinEdit2.Size = New System.Drawing.Size(300, 24)
        Me.lySpinEdit2.Text = "Reserve Col 14"
        Me.lySpinEdit2.TextSize = New System.Drawing.Size(90, 14)
        'EmptySpaceItem2
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(600, 120)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(300, 24)
        'lyMemo1
        Me.lyMemo1.Control = Me.memoRReserveCol15
        Me.lyMemo1.Location = New System.Drawing.Point(0, 144)
        Me.lyMemo1.Name = "lyMemo1"
        Me.lyMemo1.Size = New System.Drawing.Size(450, 44)
        Me.lyMemo1.Text = "Reserve Col 15"
        Me.lyMemo1.TextSize = New System.Drawing.Size(90, 14)
        'lyRmk
        Me.lyRmk.Control = Me.memoRRmk
        Me.lyRmk.Location = New System.Drawing.Point(450, 144)
        Me.lyRmk.Name = "lyRmk"
        Me.lyRmk.Size = New System.Drawing.Size(450, 44)
        Me.lyRmk.Text = "Remark"
        Me.lyRmk.TextSize = New System.Drawing.Size(90, 14)
        'lyCheckAll
        Me.lyCheckAll.Control = Me.chkAll
        Me.lyCheckAll.Location = New System.Drawing.Point(0, 188)
        Me.lyCheckAll.Name = "lyCheckAll"
        Me.lyCheckAll.Size = New System.Drawing.Size(100, 26)
        Me.lyCheckAll.TextVisible = False
        'lyGrandTotal
        Me.lyGrandTotal.Control = Me.lblTotalQty
        Me.lyGrandTotal.Location = New System.Drawing.Point(100, 188)
        Me.lyGrandTotal.Name = "lyGrandTotal"
        Me.lyGrandTotal.Size = New System.Drawing.Size(100, 26)
        Me.lyGrandTotal.Text = "Total Qty"
        Me.lyGrandTotal.TextSize = New System.Drawing.Size(90, 14)
        'lyRelease
        Me.lyRelease.Control = Me.cmdRelease
        Me.lyRelease.Location = New System.Drawing.Point(200, 188)
        Me.lyRelease.Name = "lyRelease"
        Me.lyRelease.Size = New System.Drawing.Size(100, 26)
        Me.lyRelease.TextVisible = False
        'lyPickRelease
        Me.lyPickRelease.Control = Me.cmdPickRls
        Me.lyPickRelease.Location = New System.Drawing.Point(300, 188)
        Me.lyPickRelease.Name = "lyPickRelease"
        Me.lyPickRelease.Size = New System.Drawing.Size(100, 26)
        Me.lyPickRelease.TextVisible = False
        'LayoutControlItem11
        Me.LayoutControlItem11.Control = Me.cmdPrintLbl
        Me.LayoutControlItem11.Location = New System.Drawing.Point(400, 188)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem11.TextVisible = False
        'lyPrintList
        Me.lyPrintList.Control = Me.cmdPrintList
        Me.lyPrintList.Location = New System.Drawing.Point(500, 188)
        Me.lyPrintList.Name = "lyPrintList"
        Me.lyPrintList.Size = New System.Drawing.Size(100, 26)
        Me.lyPrintList.TextVisible = False
        'lyHistory
        Me.lyHistory.Control = Me.cmdHistory
        Me.lyHistory.Location = New System.Drawing.Point(600, 188)
        Me.lyHistory.Name = "lyHistory"
        Me.lyHistory.Size = New System.Drawing.Size(100, 26)
        Me.lyHistory.TextVisible = False
        'lyClear
        Me.lyClear.Control = Me.cmdClear
        Me.lyClear.Location = New System.Drawing.Point(700, 188)
        Me.lyClear.Name = "lyClear"
        Me.lyClear.Size = New System.Drawing.Size(100, 26)
        Me.lyClear.TextVisible = False
        'lyClose
        Me.lyClose.Control = Me.cmdClose
        Me.lyClose.Location = New System.Drawing.Point(800, 188)
        Me.lyClose.Name = "lyClose"
        Me.lyClose.Size = New System.Drawing.Size(100, 26)
        Me.lyClose.TextVisible = False
        'lyStkReleaseDetails
        Me.lyStkReleaseDetails.Control = Me.gc
        Me.lyStkReleaseDetails.Location = New System.Drawing.Point(0, 214)
        Me.lyStkReleaseDetails.Name = "lyStkReleaseDetails"
        Me.lyStkReleaseDetails.Size = New System.Drawing.Size(900, 330)
        Me.lyStkReleaseDetails.TextVisible = False
        'XtraFrmStockRelease
        Me.ClientSize = New System.Drawing.Size(1180, 720)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.dpnlRelease)
        Me.Name = "XtraFrmStockRelease"
        Me.Text = "Stock Release"
    End Sub
End Class

Partial Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm


    Friend WithEvents txtReserveCol6 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents spnReserveCol14 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents spnReserveCol13 As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents memoReserveCol15 As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lyiTxnNo As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycDockPanel1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents memRmk As DevExpress.XtraEditors.MemoEdit
    Private WithEvents cmdShowCustFormDP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtLotNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdFilter As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyRemark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyLotNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dm As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents txtSerialNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycSerialNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtOrderNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtItemGroup As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycItemGroup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycOrderNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtOurPONo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVendorDONo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtOurDONo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycRemark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycOrderDONo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycVendorDONo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycOurPONo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCustPONO As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycCustomerPONo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtItemSpec As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtItemCategory As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtVendorInvoiceNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtOurInvoiceNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycOurInvoiceNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycVendorInvoiceNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemCategory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycItemSpec As DevExpress.XtraLayout.LayoutControlItem

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.dm = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dpnlReserve = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.cboItemCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAdvFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdShowCustFormDP = New DevExpress.XtraEditors.SimpleButton
        Me.txtSerialNo = New DevExpress.XtraEditors.TextEdit
        Me.txtLotNo = New DevExpress.XtraEditors.TextEdit
        Me.txtBatchNo = New DevExpress.XtraEditors.TextEdit
        Me.txtOrderNo = New DevExpress.XtraEditors.TextEdit
        Me.txtOurDONo = New DevExpress.XtraEditors.TextEdit
        Me.txtVendorDONo = New DevExpress.XtraEditors.TextEdit
        Me.txtOurPONo = New DevExpress.XtraEditors.TextEdit
        Me.txtCustPONO = New DevExpress.XtraEditors.TextEdit
        Me.txtOurInvoiceNo = New DevExpress.XtraEditors.TextEdit
        Me.txtVendorInvoiceNo = New DevExpress.XtraEditors.TextEdit
        Me.txtItemGroup = New DevExpress.XtraEditors.TextEdit
        Me.txtItemCategory = New DevExpress.XtraEditors.TextEdit
        Me.txtItemSpec = New DevExpress.XtraEditors.TextEdit
        Me.txtItemEPC = New DevExpress.XtraEditors.TextEdit
        Me.txtRemark = New DevExpress.XtraEditors.TextEdit
        Me.lycDockPanel1 = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lyItemCode = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSerialNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyLotNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycOrderNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycOrderDONo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycVendorDONo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycOurPONo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycCustomerPONo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycOurInvoiceNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycVendorInvoiceNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemGroup = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemCategory = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycItemSpec = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycRemark = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycFind = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.cboCustomerID = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdCustomerFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdReserve = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintLbl = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintList = New DevExpress.XtraEditors.SimpleButton
        Me.cmdHistory = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.chkAll = New DevExpress.XtraEditors.CheckEdit
        Me.lblTotalQty = New DevExpress.XtraEditors.LabelControl
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit
        Me.chkReserveCol9 = New DevExpress.XtraEditors.CheckEdit
        Me.chkReserveCol10 = New DevExpress.XtraEditors.CheckEdit
        Me.dtpReserveCol11 = New DevExpress.XtraEditors.DateEdit
        Me.dtpReserveCol12 = New DevExpress.XtraEditors.DateEdit
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit
        Me.memoReserveCol15 = New DevExpress.XtraEditors.MemoEdit
        Me.memRmk = New DevExpress.XtraEditors.MemoEdit
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.check = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_code = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_desc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.serial_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.lct_code = New DevExpress.XtraGrid.Columns.GridColumn
        Me.available_qty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.reserve_qty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.uom = New DevExpress.XtraGrid.Columns.GridColumn
        Me.txn_task = New DevExpress.XtraGrid.Columns.GridColumn
        Me.remark = New DevExpress.XtraGrid.Columns.GridColumn
        Me.lot_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.batch_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.cust_po_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_category = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_group = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_epc = New DevExpress.XtraGrid.Columns.GridColumn
        Me.stock_remark = New DevExpress.XtraGrid.Columns.GridColumn
        Me.item_spec = New DevExpress.XtraGrid.Columns.GridColumn
        Me.order_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.our_do_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.our_invoice_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.our_po_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.v_invoice_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.v_do_no = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.RepcboTxnTask = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lyiTxnNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyCustomerID = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyRemark = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyctlTotalQty = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        'dm
        Me.dm.Controller = Me.BarAndDockingController1
        Me.dm.Form = Me
        Me.dm.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dpnlReserve})
        'dpnlReserve
        Me.dpnlReserve.Name = "dpnlReserve"
        Me.dpnlReserve.Text = "Search by"
        Me.dpnlReserve.Controls.Add(Me.DockPanel1_Container)
        Me.dpnlReserve.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dpnlReserve.Options.ShowCloseButton = False
        Me.dpnlReserve.Size = New System.Drawing.Size(280, 720)
        'DockPanel1_Container
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Controls.Add(Me.lycDockPanel1)
        'cboItemCode
        Me.cboItemCode.Name = "cboItemCode"
        Me.cboItemCode.Properties.View = Me.GridView1
        'GridView1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        'cmdFilter
        Me.cmdFilter.Name = "cmdFilter"
        Me.cmdFilter.Text = "..."
        Me.cmdFilter.SuperTip = New DevExpress.Utils.SuperToolTip
        'cmdFind
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Text = "Search"
        'cmdAdvFilter
        Me.cmdAdvFilter.Name = "cmdAdvFilter"
        Me.cmdAdvFilter.Text = "Advanced Search"
        'cmdShowCustFormDP
        Me.cmdShowCustFormDP.Name = "cmdShowCustFormDP"
        Me.cmdShowCustFormDP.Text = "Customize"
        'txtSerialNo
        Me.txtSerialNo.Name = "txtSerialNo"
        'txtLotNo
        Me.txtLotNo.Name = "txtLotNo"
        'txtBatchNo
        Me.txtBatchNo.Name = "txtBatchNo"
        'txtOrderNo
        Me.txtOrderNo.Name = "txtOrderNo"
        'txtOurDONo
        Me.txtOurDONo.Name = "txtOurDONo"
        'txtVendorDONo
        Me.txtVendorDONo.Name = "txtVendorDONo"
        'txtOurPONo
        Me.txtOurPONo.Name = "txtOurPONo"
        'txtCustPONO
        Me.txtCustPONO.Name = "txtCustPONO"
        'txtOurInvoiceNo
        Me.txtOurInvoiceNo.Name = "txtOurInvoiceNo"
        'txtVendorInvoiceNo
        Me.txtVendorInvoiceNo.Name = "txtVendorInvoiceNo"
        'txtItemGroup
        Me.txtItemGroup.Name = "txtItemGroup"
        'txtItemCategory
        Me.txtItemCategory.Name = "txtItemCategory"
        'txtItemSpec
        Me.txtItemSpec.Name = "txtItemSpec"
        'txtItemEPC
        Me.txtItemEPC.Name = "txtItemEPC"
        'txtRemark
        Me.txtRemark.Name = "txtRemark"
        'lycDockPanel1
        Me.lycDockPanel1.Controls.Add(Me.cboItemCode)
        Me.lycDockPanel1.Controls.Add(Me.cmdFilter)
        Me.lycDockPanel1.Controls.Add(Me.txtSerialNo)
        Me.lycDockPanel1.Controls.Add(Me.txtLotNo)
        Me.lycDockPanel1.Controls.Add(Me.txtBatchNo)
        Me.lycDockPanel1.Controls.Add(Me.txtOrderNo)
        Me.lycDockPanel1.Controls.Add(Me.txtOurDONo)
        Me.lycDockPanel1.Controls.Add(Me.txtVendorDONo)
        Me.lycDockPanel1.Controls.Add(Me.txtOurPONo)
        Me.lycDockPanel1.Controls.Add(Me.txtCustPONO)
        Me.lycDockPanel1.Controls.Add(Me.txtOurInvoiceNo)
        Me.lycDockPanel1.Controls.Add(Me.txtVendorInvoiceNo)
        Me.lycDockPanel1.Controls.Add(Me.txtItemGroup)
        Me.lycDockPanel1.Controls.Add(Me.txtItemCategory)
        Me.lycDockPanel1.Controls.Add(Me.txtItemSpec)
        Me.lycDockPanel1.Controls.Add(Me.txtItemEPC)
        Me.lycDockPanel1.Controls.Add(Me.txtRemark)
        Me.lycDockPanel1.Controls.Add(Me.cmdFind)
        Me.lycDockPanel1.Controls.Add(Me.cmdAdvFilter)
        Me.lycDockPanel1.Controls.Add(Me.cmdShowCustFormDP)
        Me.lycDockPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycDockPanel1.Name = "lycDockPanel1"
        Me.lycDockPanel1.Root = Me.LayoutControlGroup1
        Me.lycDockPanel1.Size = New System.Drawing.Size(270, 456)
        'LayoutControlGroup1
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyItemCode, Me.LayoutControlItem4, Me.lycSerialNo, Me.lyLotNo, Me.LayoutControlItem25, Me.lycOrderNo, Me.lycOrderDONo, Me.lycVendorDONo, Me.lycOurPONo, Me.lycCustomerPONo, Me.lycOurInvoiceNo, Me.lycVendorInvoiceNo, Me.lycItemGroup, Me.lycItemCategory, Me.lycItemSpec, Me.LayoutControlItem1, Me.lycRemark, Me.lycFind, Me.LayoutControlItem2, Me.LayoutControlItem14, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(270, 456)
        Me.LayoutControlGroup1.TextVisible = False
        'lyItemCode
        Me.lyItemCode.Control = Me.cboItemCode
        Me.lyItemCode.Location = New System.Drawing.Point(0, 0)
        Me.lyItemCode.Name = "lyItemCode"
        Me.lyItemCode.Size = New System.Drawing.Size(230, 24)
        Me.lyItemCode.Text = "Item Code"
        Me.lyItemCode.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem4
        Me.LayoutControlItem4.Control = Me.cmdFilter
        Me.LayoutControlItem4.Location = New System.Drawing.Point(230, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(40, 24)
        Me.LayoutControlItem4.TextVisible = False
        'lycSerialNo
        Me.lycSerialNo.Control = Me.txtSerialNo
        Me.lycSerialNo.Location = New System.Drawing.Point(0, 24)
        Me.lycSerialNo.Name = "lycSerialNo"
        Me.lycSerialNo.Size = New System.Drawing.Size(270, 24)
        Me.lycSerialNo.Text = "Serial No"
        Me.lycSerialNo.TextSize = New System.Drawing.Size(90, 14)
        'lyLotNo
        Me.lyLotNo.Control = Me.txtLotNo
        Me.lyLotNo.Location = New System.Drawing.Point(0, 48)
        Me.lyLotNo.Name = "lyLotNo"
        Me.lyLotNo.Size = New System.Drawing.Size(270, 24)
        Me.lyLotNo.Text = "Lot No"
        Me.lyLotNo.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem25
        Me.LayoutControlItem25.Control = Me.txtBatchNo
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem25.Text = "Batch No"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(90, 14)
        'lycOrderNo
        Me.lycOrderNo.Control = Me.txtOrderNo
        Me.lycOrderNo.Location = New System.Drawing.Point(0, 96)
        Me.lycOrderNo.Name = "lycOrderNo"
        Me.lycOrderNo.Size = New System.Drawing.Size(270, 24)
        Me.lycOrderNo.Text = "Order No"
        Me.lycOrderNo.TextSize = New System.Drawing.Size(90, 14)
        'lycOrderDONo
        Me.lycOrderDONo.Control = Me.txtOurDONo
        Me.lycOrderDONo.Location = New System.Drawing.Point(0, 120)
        Me.lycOrderDONo.Name = "lycOrderDONo"
        Me.lycOrderDONo.Size = New System.Drawing.Size(270, 24)
        Me.lycOrderDONo.Text = "Our DO No"
        Me.lycOrderDONo.TextSize = New System.Drawing.Size(90, 14)
        'lycVendorDONo
        Me.lycVendorDONo.Control = Me.txtVendorDONo
        Me.lycVendorDONo.Location = New System.Drawing.Point(0, 144)
        Me.lycVendorDONo.Name = "lycVendorDONo"
        Me.lycVendorDONo.Size = New System.Drawing.Size(270, 24)
        Me.lycVendorDONo.Text = "Vendor DO No"
        Me.lycVendorDONo.TextSize = New System.Drawing.Size(90, 14)
        'lycOurPONo
        Me.lycOurPONo.Control = Me.txtOurPONo
        Me.lycOurPONo.Location = New System.Drawing.Point(0, 168)
        Me.lycOurPONo.Name = "lycOurPONo"
        Me.lycOurPONo.Size = New System.Drawing.Size(270, 24)
        Me.lycOurPONo.Text = "Our PO No"
        Me.lycOurPONo.TextSize = New System.Drawing.Size(90, 14)
        'lycCustomerPONo
        Me.lycCustomerPONo.Control = Me.txtCustPONO
        Me.lycCustomerPONo.Location = New System.Drawing.Point(0, 192)
        Me.lycCustomerPONo.Name = "lycCustomerPONo"
        Me.lycCustomerPONo.Size = New System.Drawing.Size(270, 24)
        Me.lycCustomerPONo.Text = "Customer PO No"
        Me.lycCustomerPONo.TextSize = New System.Drawing.Size(90, 14)
        'lycOurInvoiceNo
        Me.lycOurInvoiceNo.Control = Me.txtOurInvoiceNo
        Me.lycOurInvoiceNo.Location = New System.Drawing.Point(0, 216)
        Me.lycOurInvoiceNo.Name = "lycOurInvoiceNo"
        Me.lycOurInvoiceNo.Size = New System.Drawing.Size(270, 24)
        Me.lycOurInvoiceNo.Text = "Our Invoice No"
        Me.lycOurInvoiceNo.TextSize = New System.Drawing.Size(90, 14)
        'lycVendorInvoiceNo
        Me.lycVendorInvoiceNo.Control = Me.txtVendorInvoiceNo
        Me.lycVendorInvoiceNo.Location = New System.Drawing.Point(0, 240)
        Me.lycVendorInvoiceNo.Name = "lycVendorInvoiceNo"
        Me.lycVendorInvoiceNo.Size = New System.Drawing.Size(270, 24)
        Me.lycVendorInvoiceNo.Text = "Vendor Invoice No"
        Me.lycVendorInvoiceNo.TextSize = New System.Drawing.Size(90, 14)
        'lycItemGroup
        Me.lycItemGroup.Control = Me.txtItemGroup
        Me.lycItemGroup.Location = New System.Drawing.Point(0, 264)
        Me.lycItemGroup.Name = "lycItemGroup"
        Me.lycItemGroup.Size = New System.Drawing.Size(270, 24)
        Me.lycItemGroup.Text = "Item Group"
        Me.lycItemGroup.TextSize = New System.Drawing.Size(90, 14)
        'lycItemCategory
        Me.lycItemCategory.Control = Me.txtItemCategory
        Me.lycItemCategory.Location = New System.Drawing.Point(0, 288)
        Me.lycItemCategory.Name = "lycItemCategory"
        Me.lycItemCategory.Size = New System.Drawing.Size(270, 24)
        Me.lycItemCategory.Text = "Item Category"
        Me.lycItemCategory.TextSize = New System.Drawing.Size(90, 14)
        'lycItemSpec
        Me.lycItemSpec.Control = Me.txtItemSpec
        Me.lycItemSpec.Location = New System.Drawing.Point(0, 312)
        Me.lycItemSpec.Name = "lycItemSpec"
        Me.lycItemSpec.Size = New System.Drawing.Size(270, 24)
        Me.lycItemSpec.Text = "Item Spec"
        Me.lycItemSpec.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem1
        Me.LayoutControlItem1.Control = Me.txtItemEPC
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 336)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(270, 24)
        Me.LayoutControlItem1.Text = "Item EPC"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(90, 14)
        'lycRemark
        Me.lycRemark.Control = Me.txtRemark
        Me.lycRemark.Location = New System.Drawing.Point(0, 360)
        Me.lycRemark.Name = "lycRemark"
        Me.lycRemark.Size = New System.Drawing.Size(270, 24)
        Me.lycRemark.Text = "Remark"
        Me.lycRemark.TextSize = New System.Drawing.Size(90, 14)
        'lycFind
        Me.lycFind.Control = Me.cmdFind
        Me.lycFind.Location = New System.Drawing.Point(0, 384)
        Me.lycFind.Name = "lycFind"
        Me.lycFind.Size = New System.Drawing.Size(135, 26)
        Me.lycFind.TextVisible = False
        'LayoutControlItem2
        Me.LayoutControlItem2.Control = Me.cmdAdvFilter
        Me.LayoutControlItem2.Location = New System.Drawing.Point(135, 384)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(135, 26)
        Me.LayoutControlItem2.TextVisible = False
        'LayoutControlItem14
        Me.LayoutControlItem14.Control = Me.cmdShowCustFormDP
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 410)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(270, 26)
        Me.LayoutControlItem14.TextVisible = False
        'EmptySpaceItem1
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 436)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(270, 20)
        'cboCustomerID
        Me.cboCustomerID.Name = "cboCustomerID"
        Me.cboCustomerID.Properties.View = Me.GridLookUpEdit1View
        'GridLookUpEdit1View
        Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        'cmdCustomerFilter
        Me.cmdCustomerFilter.Name = "cmdCustomerFilter"
        Me.cmdCustomerFilter.Text = "Customer"
        'cmdShowCustForm
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Text = "Customize"
        'cmdReserve
        Me.cmdReserve.Name = "cmdReserve"
        Me.cmdReserve.Text = "Reserve"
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
        'txtReserveCol1
        Me.txtReserveCol1.Name = "txtReserveCol1"
        'txtReserveCol2
        Me.txtReserveCol2.Name = "txtReserveCol2"
        'txtReserveCol3
        Me.txtReserveCol3.Name = "txtReserveCol3"
        'txtReserveCol4
        Me.txtReserveCol4.Name = "txtReserveCol4"
        'txtReserveCol5
        Me.txtReserveCol5.Name = "txtReserveCol5"
        'txtReserveCol6
        Me.txtReserveCol6.Name = "txtReserveCol6"
        'txtReserveCol7
        Me.txtReserveCol7.Name = "txtReserveCol7"
        'txtReserveCol8
        Me.txtReserveCol8.Name = "txtReserveCol8"
        'chkReserveCol9
        Me.chkReserveCol9.Name = "chkReserveCol9"
        Me.chkReserveCol9.Text = "Reserve Col 9"
        'chkReserveCol10
        Me.chkReserveCol10.Name = "chkReserveCol10"
        Me.chkReserveCol10.Text = "Reserve Col 10"
        'dtpReserveCol11
        Me.dtpReserveCol11.Name = "dtpReserveCol11"
        'dtpReserveCol12
        Me.dtpReserveCol12.Name = "dtpReserveCol12"
        'spnReserveCol13
        Me.spnReserveCol13.Name = "spnReserveCol13"
        'spnReserveCol14
        Me.spnReserveCol14.Name = "spnReserveCol14"
        'memoReserveCol15
        Me.memoReserveCol15.Name = "memoReserveCol15"
        'memRmk
        Me.memRmk.Name = "memRmk"
        'gc
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck, Me.RepcboTxnTask})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        'gv
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.check, Me.item_code, Me.item_desc, Me.serial_no, Me.lct_code, Me.available_qty, Me.reserve_qty, Me.uom, Me.txn_task, Me.remark, Me.lot_no, Me.batch_no, Me.cust_po_no, Me.item_category, Me.item_group, Me.item_epc, Me.stock_remark, Me.item_spec, Me.order_no, Me.our_do_no, Me.our_invoice_no, Me.our_po_no, Me.v_invoice_no, Me.v_do_no})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        'check
        Me.check.Caption = ""
        Me.check.ColumnEdit = Me.Repcheck
        Me.check.FieldName = "Chk"
        Me.check.Name = "check"
        Me.check.Visible = True
        Me.check.VisibleIndex = 0
        'item_code
        Me.item_code.Caption = "Item Code"
        Me.item_code.FieldName = "strItemCode"
        Me.item_code.Name = "item_code"
        Me.item_code.Visible = True
        Me.item_code.VisibleIndex = 1
        'item_desc
        Me.item_desc.Caption = "Description"
        Me.item_desc.FieldName = "strItemDesc"
        Me.item_desc.Name = "item_desc"
        Me.item_desc.Visible = True
        Me.item_desc.VisibleIndex = 2
        'serial_no
        Me.serial_no.Caption = "Serial No"
        Me.serial_no.FieldName = "strSerialNo"
        Me.serial_no.Name = "serial_no"
        Me.serial_no.Visible = True
        Me.serial_no.VisibleIndex = 3
        'lct_code
        Me.lct_code.Caption = "Location"
        Me.lct_code.FieldName = "strLocationCode"
        Me.lct_code.Name = "lct_code"
        Me.lct_code.Visible = True
        Me.lct_code.VisibleIndex = 4
        'available_qty
        Me.available_qty.Caption = "Available Qty"
        Me.available_qty.FieldName = "dblAvailableQty"
        Me.available_qty.Name = "available_qty"
        Me.available_qty.Visible = True
        Me.available_qty.VisibleIndex = 5
        'reserve_qty
        Me.reserve_qty.Caption = "Reserve Qty"
        Me.reserve_qty.FieldName = "ReservedQtyB"
        Me.reserve_qty.Name = "reserve_qty"
        Me.reserve_qty.Visible = True
        Me.reserve_qty.VisibleIndex = 6
        'uom
        Me.uom.Caption = "UOM"
        Me.uom.FieldName = "strUOM"
        Me.uom.Name = "uom"
        Me.uom.Visible = True
        Me.uom.VisibleIndex = 7
        'txn_task
        Me.txn_task.Caption = "Txn Task"
        Me.txn_task.ColumnEdit = Me.RepcboTxnTask
        Me.txn_task.FieldName = "strItemStatusID"
        Me.txn_task.Name = "txn_task"
        Me.txn_task.Visible = True
        Me.txn_task.VisibleIndex = 8
        'remark
        Me.remark.Caption = "Remark"
        Me.remark.FieldName = "strItemRemark"
        Me.remark.Name = "remark"
        Me.remark.Visible = True
        Me.remark.VisibleIndex = 9
        'lot_no
        Me.lot_no.Caption = "Lot No"
        Me.lot_no.FieldName = "lot_no"
        Me.lot_no.Name = "lot_no"
        'batch_no
        Me.batch_no.Caption = "Batch No"
        Me.batch_no.FieldName = "batch_no"
        Me.batch_no.Name = "batch_no"
        'cust_po_no
        Me.cust_po_no.Caption = "Cust PO No"
        Me.cust_po_no.FieldName = "cust_po_no"
        Me.cust_po_no.Name = "cust_po_no"
        'item_category
        Me.item_category.Caption = "Item Category"
        Me.item_category.FieldName = "item_category"
        Me.item_category.Name = "item_category"
        'item_group
        Me.item_group.Caption = "Item Group"
        Me.item_group.FieldName = "item_group"
        Me.item_group.Name = "item_group"
        'item_epc
        Me.item_epc.Caption = "Item Epc"
        Me.item_epc.FieldName = "item_epc"
        Me.item_epc.Name = "item_epc"
        'stock_remark
        Me.stock_remark.Caption = "Stock Remark"
        Me.stock_remark.FieldName = "stock_remark"
        Me.stock_remark.Name = "stock_remark"
        'item_spec
        Me.item_spec.Caption = "Item Spec"
        Me.item_spec.FieldName = "item_spec"
        Me.item_spec.Name = "item_spec"
        'order_no
        Me.order_no.Caption = "Order No"
        Me.order_no.FieldName = "order_no"
        Me.order_no.Name = "order_no"
        'our_do_no
        Me.our_do_no.Caption = "Our DO No"
        Me.our_do_no.FieldName = "our_do_no"
        Me.our_do_no.Name = "our_do_no"
        'our_invoice_no
        Me.our_invoice_no.Caption = "Our Invoice No"
        Me.our_invoice_no.FieldName = "our_invoice_no"
        Me.our_invoice_no.Name = "our_invoice_no"
        'our_po_no
        Me.our_po_no.Caption = "Our PO No"
        Me.our_po_no.FieldName = "our_po_no"
        Me.our_po_no.Name = "our_po_no"
        'v_invoice_no
        Me.v_invoice_no.Caption = "Vendor Invoice No"
        Me.v_invoice_no.FieldName = "v_invoice_no"
        Me.v_invoice_no.Name = "v_invoice_no"
        'v_do_no
        Me.v_do_no.Caption = "Vendor DO No"
        Me.v_do_no.FieldName = "v_do_no"
        Me.v_do_no.Name = "v_do_no"
        'Repcheck
        Me.Repcheck.Name = "Repcheck"
        Me.Repcheck.AutoHeight = False
        'RepcboTxnTask
        Me.RepcboTxnTask.Name = "RepcboTxnTask"
        Me.RepcboTxnTask.AutoHeight = False
        Me.RepcboTxnTask.View = Me.RepositoryItemGridLookUpEdit1View
        'RepositoryItemGridLookUpEdit1View
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        'lycMain
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.cboCustomerID)
        Me.lycMain.Controls.Add(Me.cmdCustomerFilter)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.txtReserveCol2)
        Me.lycMain.Controls.Add(Me.txtReserveCol3)
        Me.lycMain.Controls.Add(Me.txtReserveCol4)
        Me.lycMain.Controls.Add(Me.txtReserveCol5)
        Me.lycMain.Controls.Add(Me.txtReserveCol6)
        Me.lycMain.Controls.Add(Me.txtReserveCol7)
        Me.lycMain.Controls.Add(Me.txtReserveCol8)
        Me.lycMain.Controls.Add(Me.chkReserveCol9)
        Me.lycMain.Controls.Add(Me.chkReserveCol10)
        Me.lycMain.Controls.Add(Me.dtpReserveCol11)
        Me.lycMain.Controls.Add(Me.dtpReserveCol12)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.memoReserveCol15)
        Me.lycMain.Controls.Add(Me.memRmk)
        Me.lycMain.Controls.Add(Me.chkAll)
        Me.lycMain.Controls.Add(Me.lblTotalQty)
        Me.lycMain.Controls.Add(Me.cmdReserve)
        Me.lycMain.Controls.Add(Me.cmdPrintLbl)
        Me.lycMain.Controls.Add(Me.cmdPrintList)
        Me.lycMain.Controls.Add(Me.cmdHistory)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup6
        Me.lycMain.Size = New System.Drawing.Size(900, 544)
        'LayoutControlGroup6
        Me.LayoutControlGroup6.GroupBordersVisible = False
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyiTxnNo, Me.lyCustomerID, Me.LayoutControlItem28, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem23, Me.LayoutControlItem27, Me.LayoutControlItem22, Me.LayoutControlItem15, Me.LayoutControlItem13, Me.LayoutControlItem33, Me.LayoutControlItem32, Me.EmptySpaceItem3, Me.LayoutControlItem34, Me.lyRemark, Me.LayoutControlItem18, Me.lyctlTotalQty, Me.LayoutControlItem20, Me.LayoutControlItem24, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem21, Me.LayoutControlItem16, Me.LayoutControlItem10})
        Me.LayoutControlGroup6.Name = "Root"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(900, 544)
        Me.LayoutControlGroup6.TextVisible = False
        'lyiTxnNo
        Me.lyiTxnNo.Control = Me.txtTxnNo
        Me.lyiTxnNo.Location = New System.Drawing.Point(0, 0)
        Me.lyiTxnNo.Name = "lyiTxnNo"
        Me.lyiTxnNo.Size = New System.Drawing.Size(300, 24)
        Me.lyiTxnNo.Text = "Txn No"
        Me.lyiTxnNo.TextSize = New System.Drawing.Size(90, 14)
        'lyCustomerID
        Me.lyCustomerID.Control = Me.cboCustomerID
        Me.lyCustomerID.Location = New System.Drawing.Point(300, 0)
        Me.lyCustomerID.Name = "lyCustomerID"
        Me.lyCustomerID.Size = New System.Drawing.Size(300, 24)
        Me.lyCustomerID.Text = "Customer"
        Me.lyCustomerID.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem28
        Me.LayoutControlItem28.Control = Me.cmdCustomerFilter
        Me.LayoutControlItem28.Location = New System.Drawing.Point(600, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(150, 24)
        Me.LayoutControlItem28.TextVisible = False
        'LayoutControlItem3
        Me.LayoutControlItem3.Control = Me.cmdShowCustForm
        Me.LayoutControlItem3.Location = New System.Drawing.Point(750, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(150, 24)
        Me.LayoutControlItem3.TextVisible = False
        'LayoutControlItem5
        Me.LayoutControlItem5.Control = Me.txtReserveCol1
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem5.Text = "Reserve Col 1"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem6
        Me.LayoutControlItem6.Control = Me.txtReserveCol2
        Me.LayoutControlItem6.Location = New System.Drawing.Point(300, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem6.Text = "Reserve Col 2"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem7
        Me.LayoutControlItem7.Control = Me.txtReserveCol3
        Me.LayoutControlItem7.Location = New System.Drawing.Point(600, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem7.Text = "Reserve Col 3"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem8
        Me.LayoutControlItem8.Control = Me.txtReserveCol4
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem8.Text = "Reserve Col 4"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem9
        Me.LayoutControlItem9.Control = Me.txtReserveCol5
        Me.LayoutControlItem9.Location = New System.Drawing.Point(300, 48)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem9.Text = "Reserve Col 5"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem11
        Me.LayoutControlItem11.Control = Me.txtReserveCol6
        Me.LayoutControlItem11.Location = New System.Drawing.Point(600, 48)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem11.Text = "Reserve Col 6"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem12
        Me.LayoutControlItem12.Control = Me.txtReserveCol7
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem12.Text = "Reserve Col 7"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem23
        Me.LayoutControlItem23.Control = Me.txtReserveCol8
        Me.LayoutControlItem23.Location = New System.Drawing.Point(300, 72)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem23.Text = "Reserve Col 8"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem27
        Me.LayoutControlItem27.Control = Me.chkReserveCol9
        Me.LayoutControlItem27.Location = New System.Drawing.Point(600, 72)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem27.TextVisible = False
        'LayoutControlItem22
        Me.LayoutControlItem22.Control = Me.chkReserveCol10
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem22.TextVisible = False
        'LayoutControlItem15
        Me.LayoutControlItem15.Control = Me.dtpReserveCol11
        Me.LayoutControlItem15.Location = New System.Drawing.Point(300, 96)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem15.Text = "Reserve Col 11"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem13
        Me.LayoutControlItem13.Control = Me.dtpReserveCol12
        Me.LayoutControlItem13.Location = New System.Drawing.Point(600, 96)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem13.Text = "Reserve Col 12"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem33
        Me.LayoutControlItem33.Control = Me.spnReserveCol13
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem33.Text = "Reserve Col 13"
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem32
        Me.LayoutControlItem32.Control = Me.spnReserveCol14
        Me.LayoutControlItem32.Location = New System.Drawing.Point(300, 120)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(300, 24)
        Me.LayoutControlItem32.Text = "Reserve Col 14"
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(90, 14)
        'EmptySpaceItem3
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(600, 120)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(300, 24)
        'LayoutControlItem34
        Me.LayoutControlItem34.Control = Me.memoReserveCol15
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(450, 44)
        Me.LayoutControlItem34.Text = "Reserve Col 15"
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(90, 14)
        'lyRemark
        Me.lyRemark.Control = Me.memRmk
        Me.lyRemark.Location = New System.Drawing.Point(450, 144)
        Me.lyRemark.Name = "lyRemark"
        Me.lyRemark.Size = New System.Drawing.Size(450, 44)
        Me.lyRemark.Text = "Remark"
        Me.lyRemark.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem18
        Me.LayoutControlItem18.Control = Me.chkAll
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 188)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem18.TextVisible = False
        'lyctlTotalQty
        Me.lyctlTotalQty.Control = Me.lblTotalQty
        Me.lyctlTotalQty.Location = New System.Drawing.Point(100, 188)
        Me.lyctlTotalQty.Name = "lyctlTotalQty"
        Me.lyctlTotalQty.Size = New System.Drawing.Size(200, 26)
        Me.lyctlTotalQty.Text = "Total Qty"
        Me.lyctlTotalQty.TextSize = New System.Drawing.Size(90, 14)
        'LayoutControlItem20
        Me.LayoutControlItem20.Control = Me.cmdReserve
        Me.LayoutControlItem20.Location = New System.Drawing.Point(300, 188)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem20.TextVisible = False
        'LayoutControlItem24
        Me.LayoutControlItem24.Control = Me.cmdPrintLbl
        Me.LayoutControlItem24.Location = New System.Drawing.Point(400, 188)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem24.TextVisible = False
        'LayoutControlItem17
        Me.LayoutControlItem17.Control = Me.cmdPrintList
        Me.LayoutControlItem17.Location = New System.Drawing.Point(500, 188)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem17.TextVisible = False
        'LayoutControlItem19
        Me.LayoutControlItem19.Control = Me.cmdHistory
        Me.LayoutControlItem19.Location = New System.Drawing.Point(600, 188)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem19.TextVisible = False
        'LayoutControlItem21
        Me.LayoutControlItem21.Control = Me.cmdClear
        Me.LayoutControlItem21.Location = New System.Drawing.Point(700, 188)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem21.TextVisible = False
        'LayoutControlItem16
        Me.LayoutControlItem16.Control = Me.cmdClose
        Me.LayoutControlItem16.Location = New System.Drawing.Point(800, 188)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(100, 26)
        Me.LayoutControlItem16.TextVisible = False
        'LayoutControlItem10
        Me.LayoutControlItem10.Control = Me.gc
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 214)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(900, 330)
        Me.LayoutControlItem10.TextVisible = False
        'XtraFrmStkReserve
        Me.ClientSize = New System.Drawing.Size(1180, 720)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.dpnlReserve)
        Me.Name = "XtraFrmStkReserve"
        Me.Text = "Stock Reserve"
    End Sub
End Class

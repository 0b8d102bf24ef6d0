<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmStockTransfer
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.dm = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.dpnlTransfer = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.txtLocation = New DevExpress.XtraEditors.TextEdit
        Me.txtItemCode = New DevExpress.XtraEditors.TextEdit
        Me.txtSerialNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.lycDockPanel1 = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lyLocation = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyItemCode = New DevExpress.XtraLayout.LayoutControlItem
        Me.lySerialNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyFind = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.txtTxnNo = New DevExpress.XtraEditors.TextEdit
        Me.cmdLoad = New DevExpress.XtraEditors.SimpleButton
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl
        Me.txtNewLocation = New DevExpress.XtraEditors.TextEdit
        Me.txtOperationTask = New DevExpress.XtraEditors.TextEdit
        Me.memRemark = New DevExpress.XtraEditors.MemoEdit
        Me.chkAll = New DevExpress.XtraEditors.CheckEdit
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.gc = New DevExpress.XtraGrid.GridControl
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.colCheck = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colSerialNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colItemCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colUOM = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colLocationCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colBalQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colTransferQty = New DevExpress.XtraGrid.Columns.GridColumn
        Me.colNewLocation = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lyTxnNo = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyLoad = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyStatus = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyNewLocation = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyOperationTask = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyRemark = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyCheckAll = New DevExpress.XtraLayout.LayoutControlItem
        Me.lySave = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyConfirm = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyClose = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyGrid = New DevExpress.XtraLayout.LayoutControlItem
        'dm
        Me.dm.Controller = Me.BarAndDockingController1
        Me.dm.Form = Me
        Me.dm.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dpnlTransfer})
        'dpnlTransfer
        Me.dpnlTransfer.Name = "dpnlTransfer"
        Me.dpnlTransfer.Text = "Search by"
        Me.dpnlTransfer.Controls.Add(Me.DockPanel1_Container)
        Me.dpnlTransfer.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dpnlTransfer.Options.ShowCloseButton = False
        Me.dpnlTransfer.Size = New System.Drawing.Size(280, 720)
        'DockPanel1_Container
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Controls.Add(Me.lycDockPanel1)
        'txtLocation
        Me.txtLocation.Name = "txtLocation"
        'txtItemCode
        Me.txtItemCode.Name = "txtItemCode"
        'txtSerialNo
        Me.txtSerialNo.Name = "txtSerialNo"
        'cmdFind
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Text = "Search"
        'lycDockPanel1
        Me.lycDockPanel1.Controls.Add(Me.txtLocation)
        Me.lycDockPanel1.Controls.Add(Me.txtItemCode)
        Me.lycDockPanel1.Controls.Add(Me.txtSerialNo)
        Me.lycDockPanel1.Controls.Add(Me.cmdFind)
        Me.lycDockPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycDockPanel1.Name = "lycDockPanel1"
        Me.lycDockPanel1.Root = Me.LayoutControlGroup1
        Me.lycDockPanel1.Size = New System.Drawing.Size(270, 118)
        'LayoutControlGroup1
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyLocation, Me.lyItemCode, Me.lySerialNo, Me.lyFind, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(270, 118)
        Me.LayoutControlGroup1.TextVisible = False
        'lyLocation
        Me.lyLocation.Control = Me.txtLocation
        Me.lyLocation.Location = New System.Drawing.Point(0, 0)
        Me.lyLocation.Name = "lyLocation"
        Me.lyLocation.Size = New System.Drawing.Size(270, 24)
        Me.lyLocation.Text = "Location"
        Me.lyLocation.TextSize = New System.Drawing.Size(90, 14)
        'lyItemCode
        Me.lyItemCode.Control = Me.txtItemCode
        Me.lyItemCode.Location = New System.Drawing.Point(0, 24)
        Me.lyItemCode.Name = "lyItemCode"
        Me.lyItemCode.Size = New System.Drawing.Size(270, 24)
        Me.lyItemCode.Text = "Item Code"
        Me.lyItemCode.TextSize = New System.Drawing.Size(90, 14)
        'lySerialNo
        Me.lySerialNo.Control = Me.txtSerialNo
        Me.lySerialNo.Location = New System.Drawing.Point(0, 48)
        Me.lySerialNo.Name = "lySerialNo"
        Me.lySerialNo.Size = New System.Drawing.Size(270, 24)
        Me.lySerialNo.Text = "Serial No"
        Me.lySerialNo.TextSize = New System.Drawing.Size(90, 14)
        'lyFind
        Me.lyFind.Control = Me.cmdFind
        Me.lyFind.Location = New System.Drawing.Point(0, 72)
        Me.lyFind.Name = "lyFind"
        Me.lyFind.Size = New System.Drawing.Size(270, 26)
        Me.lyFind.TextVisible = False
        'EmptySpaceItem1
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 98)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(270, 20)
        'txtTxnNo
        Me.txtTxnNo.Name = "txtTxnNo"
        'cmdLoad
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Text = "Load"
        'lblStatus
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Text = ""
        'txtNewLocation
        Me.txtNewLocation.Name = "txtNewLocation"
        'txtOperationTask
        Me.txtOperationTask.Name = "txtOperationTask"
        'memRemark
        Me.memRemark.Name = "memRemark"
        'chkAll
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Text = "Select All"
        'cmdSave
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Text = "Save"
        'cmdConfirm
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Text = "Confirm"
        'cmdVoid
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Text = "Void"
        'cmdClear
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Text = "Clear"
        'cmdClose
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Text = "Close"
        'gc
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck})
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        'gv
        Me.gv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colCheck, Me.colSerialNo, Me.colItemCode, Me.colUOM, Me.colLocationCode, Me.colBalQty, Me.colTransferQty, Me.colNewLocation})
        Me.gv.GridControl = Me.gc
        Me.gv.Name = "gv"
        Me.gv.OptionsView.ShowGroupPanel = False
        'colCheck
        Me.colCheck.Caption = ""
        Me.colCheck.ColumnEdit = Me.Repcheck
        Me.colCheck.FieldName = "Chk"
        Me.colCheck.Name = "colCheck"
        Me.colCheck.Visible = True
        Me.colCheck.VisibleIndex = 0
        'colSerialNo
        Me.colSerialNo.Caption = "Serial No"
        Me.colSerialNo.FieldName = "SerialNo"
        Me.colSerialNo.Name = "colSerialNo"
        Me.colSerialNo.Visible = True
        Me.colSerialNo.VisibleIndex = 1
        'colItemCode
        Me.colItemCode.Caption = "Item Code"
        Me.colItemCode.FieldName = "ItemCode"
        Me.colItemCode.Name = "colItemCode"
        Me.colItemCode.Visible = True
        Me.colItemCode.VisibleIndex = 2
        'colUOM
        Me.colUOM.Caption = "UOM"
        Me.colUOM.FieldName = "ItemUOM"
        Me.colUOM.Name = "colUOM"
        Me.colUOM.Visible = True
        Me.colUOM.VisibleIndex = 3
        'colLocationCode
        Me.colLocationCode.Caption = "Location"
        Me.colLocationCode.FieldName = "LocationCode"
        Me.colLocationCode.Name = "colLocationCode"
        Me.colLocationCode.Visible = True
        Me.colLocationCode.VisibleIndex = 4
        'colBalQty
        Me.colBalQty.Caption = "Balance Qty"
        Me.colBalQty.FieldName = "ItemBalQty"
        Me.colBalQty.Name = "colBalQty"
        Me.colBalQty.Visible = True
        Me.colBalQty.VisibleIndex = 5
        'colTransferQty
        Me.colTransferQty.Caption = "Transfer Qty"
        Me.colTransferQty.FieldName = "TransferQty"
        Me.colTransferQty.Name = "colTransferQty"
        Me.colTransferQty.Visible = True
        Me.colTransferQty.VisibleIndex = 6
        'colNewLocation
        Me.colNewLocation.Caption = "New Location"
        Me.colNewLocation.FieldName = "NewLocation"
        Me.colNewLocation.Name = "colNewLocation"
        Me.colNewLocation.Visible = True
        Me.colNewLocation.VisibleIndex = 7
        'Repcheck
        Me.Repcheck.Name = "Repcheck"
        Me.Repcheck.AutoHeight = False
        'lycMain
        Me.lycMain.Controls.Add(Me.txtTxnNo)
        Me.lycMain.Controls.Add(Me.cmdLoad)
        Me.lycMain.Controls.Add(Me.lblStatus)
        Me.lycMain.Controls.Add(Me.txtNewLocation)
        Me.lycMain.Controls.Add(Me.txtOperationTask)
        Me.lycMain.Controls.Add(Me.memRemark)
        Me.lycMain.Controls.Add(Me.chkAll)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdConfirm)
        Me.lycMain.Controls.Add(Me.cmdVoid)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup2
        Me.lycMain.Size = New System.Drawing.Size(900, 518)
        'LayoutControlGroup2
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyTxnNo, Me.lyLoad, Me.lyStatus, Me.lyNewLocation, Me.lyOperationTask, Me.lyRemark, Me.lyCheckAll, Me.lySave, Me.lyConfirm, Me.lyVoid, Me.lyClear, Me.lyClose, Me.lyGrid})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(900, 518)
        Me.LayoutControlGroup2.TextVisible = False
        'lyTxnNo
        Me.lyTxnNo.Control = Me.txtTxnNo
        Me.lyTxnNo.Location = New System.Drawing.Point(0, 0)
        Me.lyTxnNo.Name = "lyTxnNo"
        Me.lyTxnNo.Size = New System.Drawing.Size(350, 24)
        Me.lyTxnNo.Text = "Txn No"
        Me.lyTxnNo.TextSize = New System.Drawing.Size(90, 14)
        'lyLoad
        Me.lyLoad.Control = Me.cmdLoad
        Me.lyLoad.Location = New System.Drawing.Point(350, 0)
        Me.lyLoad.Name = "lyLoad"
        Me.lyLoad.Size = New System.Drawing.Size(100, 24)
        Me.lyLoad.TextVisible = False
        'lyStatus
        Me.lyStatus.Control = Me.lblStatus
        Me.lyStatus.Location = New System.Drawing.Point(450, 0)
        Me.lyStatus.Name = "lyStatus"
        Me.lyStatus.Size = New System.Drawing.Size(450, 24)
        Me.lyStatus.Text = "Status"
        Me.lyStatus.TextSize = New System.Drawing.Size(90, 14)
        'lyNewLocation
        Me.lyNewLocation.Control = Me.txtNewLocation
        Me.lyNewLocation.Location = New System.Drawing.Point(0, 24)
        Me.lyNewLocation.Name = "lyNewLocation"
        Me.lyNewLocation.Size = New System.Drawing.Size(450, 24)
        Me.lyNewLocation.Text = "New Location"
        Me.lyNewLocation.TextSize = New System.Drawing.Size(90, 14)
        'lyOperationTask
        Me.lyOperationTask.Control = Me.txtOperationTask
        Me.lyOperationTask.Location = New System.Drawing.Point(450, 24)
        Me.lyOperationTask.Name = "lyOperationTask"
        Me.lyOperationTask.Size = New System.Drawing.Size(450, 24)
        Me.lyOperationTask.Text = "Operation Task"
        Me.lyOperationTask.TextSize = New System.Drawing.Size(90, 14)
        'lyRemark
        Me.lyRemark.Control = Me.memRemark
        Me.lyRemark.Location = New System.Drawing.Point(0, 48)
        Me.lyRemark.Name = "lyRemark"
        Me.lyRemark.Size = New System.Drawing.Size(900, 44)
        Me.lyRemark.Text = "Remark"
        Me.lyRemark.TextSize = New System.Drawing.Size(90, 14)
        'lyCheckAll
        Me.lyCheckAll.Control = Me.chkAll
        Me.lyCheckAll.Location = New System.Drawing.Point(0, 92)
        Me.lyCheckAll.Name = "lyCheckAll"
        Me.lyCheckAll.Size = New System.Drawing.Size(150, 26)
        Me.lyCheckAll.TextVisible = False
        'lySave
        Me.lySave.Control = Me.cmdSave
        Me.lySave.Location = New System.Drawing.Point(150, 92)
        Me.lySave.Name = "lySave"
        Me.lySave.Size = New System.Drawing.Size(150, 26)
        Me.lySave.TextVisible = False
        'lyConfirm
        Me.lyConfirm.Control = Me.cmdConfirm
        Me.lyConfirm.Location = New System.Drawing.Point(300, 92)
        Me.lyConfirm.Name = "lyConfirm"
        Me.lyConfirm.Size = New System.Drawing.Size(150, 26)
        Me.lyConfirm.TextVisible = False
        'lyVoid
        Me.lyVoid.Control = Me.cmdVoid
        Me.lyVoid.Location = New System.Drawing.Point(450, 92)
        Me.lyVoid.Name = "lyVoid"
        Me.lyVoid.Size = New System.Drawing.Size(150, 26)
        Me.lyVoid.TextVisible = False
        'lyClear
        Me.lyClear.Control = Me.cmdClear
        Me.lyClear.Location = New System.Drawing.Point(600, 92)
        Me.lyClear.Name = "lyClear"
        Me.lyClear.Size = New System.Drawing.Size(150, 26)
        Me.lyClear.TextVisible = False
        'lyClose
        Me.lyClose.Control = Me.cmdClose
        Me.lyClose.Location = New System.Drawing.Point(750, 92)
        Me.lyClose.Name = "lyClose"
        Me.lyClose.Size = New System.Drawing.Size(150, 26)
        Me.lyClose.TextVisible = False
        'lyGrid
        Me.lyGrid.Control = Me.gc
        Me.lyGrid.Location = New System.Drawing.Point(0, 118)
        Me.lyGrid.Name = "lyGrid"
        Me.lyGrid.Size = New System.Drawing.Size(900, 400)
        Me.lyGrid.TextVisible = False
        'XtraFrmStockTransfer
        Me.ClientSize = New System.Drawing.Size(1180, 720)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.dpnlTransfer)
        Me.Name = "XtraFrmStockTransfer"
        Me.Text = "Stock Transfer"
    End Sub

    Friend WithEvents BarAndDockingController1 As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents dm As DevExpress.XtraBars.Docking.DockManager
    Friend WithEvents dpnlTransfer As DevExpress.XtraBars.Docking.DockPanel
    Friend WithEvents DockPanel1_Container As DevExpress.XtraBars.Docking.ControlContainer
    Friend WithEvents lycDockPanel1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents txtLocation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtItemCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSerialNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdFind As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lyLocation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyItemCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lySerialNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyFind As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents txtTxnNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdLoad As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNewLocation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtOperationTask As DevExpress.XtraEditors.TextEdit
    Friend WithEvents memRemark As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents chkAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdVoid As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gc As DevExpress.XtraGrid.GridControl
    Friend WithEvents gv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Repcheck As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colCheck As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colSerialNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colItemCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUOM As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLocationCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBalQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTransferQty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colNewLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lyTxnNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyLoad As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyStatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyNewLocation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyOperationTask As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyRemark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyCheckAll As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lySave As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyConfirm As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyVoid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyClear As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyClose As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lyGrid As DevExpress.XtraLayout.LayoutControlItem
End Class

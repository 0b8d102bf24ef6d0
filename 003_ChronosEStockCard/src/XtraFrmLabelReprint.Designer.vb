<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmLabelReprint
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
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.lycMain = New DevExpress.XtraLayout.LayoutControl
    Me.chkIncludeEmptyStock = New DevExpress.XtraEditors.CheckEdit
    Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
    Me.chkcheckall = New DevExpress.XtraEditors.CheckEdit
    Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
    Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
    Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
    Me.rdPrint = New DevExpress.XtraEditors.RadioGroup
    Me.gcStockInfo = New DevExpress.XtraGrid.GridControl
    Me.gvStockInfo = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.cmdMultiSerialNo = New DevExpress.XtraEditors.SimpleButton
    Me.cmdMultiItem = New DevExpress.XtraEditors.SimpleButton
    Me.cmbMultiLoc = New DevExpress.XtraEditors.SimpleButton
    Me.txtPacking = New DevExpress.XtraEditors.TextEdit
    Me.txtLotNo = New DevExpress.XtraEditors.TextEdit
    Me.txtBatchNo = New DevExpress.XtraEditors.TextEdit
    Me.glkSerial = New DevExpress.XtraEditors.GridLookUpEdit
    Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.glkItem = New DevExpress.XtraEditors.GridLookUpEdit
    Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.glkLocation = New DevExpress.XtraEditors.GridLookUpEdit
    Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView
    Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.lycLocation = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycItems = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycBatchNo = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycLotNo = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycSerial = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycPacking = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycLocationMulti = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycItemsMulti = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycSerialMulti = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycRdPrint = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycSearchButton = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.lycCheckEditIncludeEmptyStock = New DevExpress.XtraLayout.LayoutControlItem
    Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
    Me.lycGridData = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycBtnClose = New DevExpress.XtraLayout.LayoutControlItem
    Me.lycPrintButton = New DevExpress.XtraLayout.LayoutControlItem
    Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
    Me.lycCheckAll = New DevExpress.XtraLayout.LayoutControlItem
    Me.lyccmdClear = New DevExpress.XtraLayout.LayoutControlItem
    Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit
    CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.lycMain.SuspendLayout()
    CType(Me.chkIncludeEmptyStock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkcheckall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.rdPrint.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gcStockInfo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gvStockInfo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtPacking.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtLotNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtBatchNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.glkSerial.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.glkItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.glkLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycLocation, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycItems, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycBatchNo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycLotNo, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycSerial, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycPacking, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycLocationMulti, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycItemsMulti, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycSerialMulti, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycRdPrint, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycSearchButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycCheckEditIncludeEmptyStock, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycGridData, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycBtnClose, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycPrintButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lycCheckAll, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.lyccmdClear, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lycMain
    '
    Me.lycMain.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
    Me.lycMain.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
    Me.lycMain.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
    Me.lycMain.Appearance.DisabledLayoutItem.Options.UseForeColor = True
    Me.lycMain.Controls.Add(Me.chkIncludeEmptyStock)
    Me.lycMain.Controls.Add(Me.cmdClear)
    Me.lycMain.Controls.Add(Me.chkcheckall)
    Me.lycMain.Controls.Add(Me.cmdSearch)
    Me.lycMain.Controls.Add(Me.cmdPrint)
    Me.lycMain.Controls.Add(Me.cmdClose)
    Me.lycMain.Controls.Add(Me.rdPrint)
    Me.lycMain.Controls.Add(Me.gcStockInfo)
    Me.lycMain.Controls.Add(Me.cmdMultiSerialNo)
    Me.lycMain.Controls.Add(Me.cmdMultiItem)
    Me.lycMain.Controls.Add(Me.cmbMultiLoc)
    Me.lycMain.Controls.Add(Me.txtPacking)
    Me.lycMain.Controls.Add(Me.txtLotNo)
    Me.lycMain.Controls.Add(Me.txtBatchNo)
    Me.lycMain.Controls.Add(Me.glkSerial)
    Me.lycMain.Controls.Add(Me.glkItem)
    Me.lycMain.Controls.Add(Me.glkLocation)
    Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lycMain.Location = New System.Drawing.Point(0, 0)
    Me.lycMain.Name = "lycMain"
    Me.lycMain.Root = Me.LayoutControlGroup1
    Me.lycMain.Size = New System.Drawing.Size(1027, 545)
    Me.lycMain.TabIndex = 0
    Me.lycMain.Text = "LayoutControl2"
    '
    'chkIncludeEmptyStock
    '
    Me.chkIncludeEmptyStock.Location = New System.Drawing.Point(10, 109)
    Me.chkIncludeEmptyStock.Name = "chkIncludeEmptyStock"
    Me.chkIncludeEmptyStock.Properties.Caption = "Include Empty Stock"
    Me.chkIncludeEmptyStock.Size = New System.Drawing.Size(433, 19)
    Me.chkIncludeEmptyStock.StyleController = Me.lycMain
    Me.chkIncludeEmptyStock.TabIndex = 16
    '
    'cmdClear
    '
    Me.cmdClear.Location = New System.Drawing.Point(98, 514)
    Me.cmdClear.Name = "cmdClear"
    Me.cmdClear.Size = New System.Drawing.Size(109, 22)
    Me.cmdClear.StyleController = Me.lycMain
    Me.cmdClear.TabIndex = 15
    Me.cmdClear.Text = "Reset Filter"
    '
    'chkcheckall
    '
    Me.chkcheckall.Location = New System.Drawing.Point(10, 517)
    Me.chkcheckall.Name = "chkcheckall"
    Me.chkcheckall.Properties.Caption = "Check All"
    Me.chkcheckall.Size = New System.Drawing.Size(80, 19)
    Me.chkcheckall.StyleController = Me.lycMain
    Me.chkcheckall.TabIndex = 14
    '
    'cmdSearch
    '
    Me.cmdSearch.Location = New System.Drawing.Point(896, 106)
    Me.cmdSearch.Name = "cmdSearch"
    Me.cmdSearch.Size = New System.Drawing.Size(125, 22)
    Me.cmdSearch.StyleController = Me.lycMain
    Me.cmdSearch.TabIndex = 13
    Me.cmdSearch.Text = "Search"
    '
    'cmdPrint
    '
    Me.cmdPrint.Location = New System.Drawing.Point(803, 514)
    Me.cmdPrint.Name = "cmdPrint"
    Me.cmdPrint.Size = New System.Drawing.Size(102, 22)
    Me.cmdPrint.StyleController = Me.lycMain
    Me.cmdPrint.TabIndex = 12
    Me.cmdPrint.Text = "Print Label"
    '
    'cmdClose
    '
    Me.cmdClose.Location = New System.Drawing.Point(910, 514)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.Size = New System.Drawing.Size(111, 22)
    Me.cmdClose.StyleController = Me.lycMain
    Me.cmdClose.TabIndex = 11
    Me.cmdClose.Text = "Close"
    '
    'rdPrint
    '
    Me.rdPrint.Location = New System.Drawing.Point(105, 25)
    Me.rdPrint.Name = "rdPrint"
    Me.rdPrint.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Location", "Print Location Label"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Item", "Print Item Label")})
    Me.rdPrint.Size = New System.Drawing.Size(105, 76)
    Me.rdPrint.StyleController = Me.lycMain
    Me.rdPrint.TabIndex = 10
    '
    'gcStockInfo
    '
    Me.gcStockInfo.Location = New System.Drawing.Point(7, 160)
    Me.gcStockInfo.MainView = Me.gvStockInfo
    Me.gcStockInfo.Name = "gcStockInfo"
    Me.gcStockInfo.Size = New System.Drawing.Size(1014, 349)
    Me.gcStockInfo.TabIndex = 9
    Me.gcStockInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStockInfo})
    '
    'gvStockInfo
    '
    Me.gvStockInfo.GridControl = Me.gcStockInfo
    Me.gvStockInfo.Name = "gvStockInfo"
    '
    'cmdMultiSerialNo
    '
    Me.cmdMultiSerialNo.Location = New System.Drawing.Point(597, 79)
    Me.cmdMultiSerialNo.Name = "cmdMultiSerialNo"
    Me.cmdMultiSerialNo.Size = New System.Drawing.Size(50, 22)
    Me.cmdMultiSerialNo.StyleController = Me.lycMain
    Me.cmdMultiSerialNo.TabIndex = 6
    Me.cmdMultiSerialNo.Text = "-->"
    '
    'cmdMultiItem
    '
    Me.cmdMultiItem.Location = New System.Drawing.Point(597, 52)
    Me.cmdMultiItem.Name = "cmdMultiItem"
    Me.cmdMultiItem.Size = New System.Drawing.Size(50, 22)
    Me.cmdMultiItem.StyleController = Me.lycMain
    Me.cmdMultiItem.TabIndex = 4
    Me.cmdMultiItem.Text = "-->"
    '
    'cmbMultiLoc
    '
    Me.cmbMultiLoc.Location = New System.Drawing.Point(597, 25)
    Me.cmbMultiLoc.Name = "cmbMultiLoc"
    Me.cmbMultiLoc.Size = New System.Drawing.Size(50, 22)
    Me.cmbMultiLoc.StyleController = Me.lycMain
    Me.cmbMultiLoc.TabIndex = 2
    Me.cmbMultiLoc.Text = "-->"
    '
    'txtPacking
    '
    Me.txtPacking.Location = New System.Drawing.Point(750, 79)
    Me.txtPacking.Name = "txtPacking"
    Me.txtPacking.Size = New System.Drawing.Size(271, 20)
    Me.txtPacking.StyleController = Me.lycMain
    Me.txtPacking.TabIndex = 8
    '
    'txtLotNo
    '
    Me.txtLotNo.Location = New System.Drawing.Point(750, 52)
    Me.txtLotNo.Name = "txtLotNo"
    Me.txtLotNo.Size = New System.Drawing.Size(271, 20)
    Me.txtLotNo.StyleController = Me.lycMain
    Me.txtLotNo.TabIndex = 7
    '
    'txtBatchNo
    '
    Me.txtBatchNo.Location = New System.Drawing.Point(750, 25)
    Me.txtBatchNo.Name = "txtBatchNo"
    Me.txtBatchNo.Size = New System.Drawing.Size(271, 20)
    Me.txtBatchNo.StyleController = Me.lycMain
    Me.txtBatchNo.TabIndex = 6
    '
    'glkSerial
    '
    Me.glkSerial.Location = New System.Drawing.Point(313, 79)
    Me.glkSerial.Name = "glkSerial"
    Me.glkSerial.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.glkSerial.Properties.NullText = ""
    Me.glkSerial.Properties.View = Me.GridView2
    Me.glkSerial.Size = New System.Drawing.Size(279, 20)
    Me.glkSerial.StyleController = Me.lycMain
    Me.glkSerial.TabIndex = 5
    '
    'GridView2
    '
    Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.GridView2.Name = "GridView2"
    Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.GridView2.OptionsView.ShowGroupPanel = False
    '
    'glkItem
    '
    Me.glkItem.Location = New System.Drawing.Point(313, 52)
    Me.glkItem.Name = "glkItem"
    Me.glkItem.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.glkItem.Properties.NullText = ""
    Me.glkItem.Properties.View = Me.GridView1
    Me.glkItem.Size = New System.Drawing.Size(279, 20)
    Me.glkItem.StyleController = Me.lycMain
    Me.glkItem.TabIndex = 3
    '
    'GridView1
    '
    Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.GridView1.Name = "GridView1"
    Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.GridView1.OptionsView.ShowGroupPanel = False
    '
    'glkLocation
    '
    Me.glkLocation.Location = New System.Drawing.Point(313, 25)
    Me.glkLocation.Name = "glkLocation"
    Me.glkLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
    Me.glkLocation.Properties.NullText = ""
    Me.glkLocation.Properties.View = Me.GridLookUpEdit1View
    Me.glkLocation.Size = New System.Drawing.Size(279, 20)
    Me.glkLocation.StyleController = Me.lycMain
    Me.glkLocation.TabIndex = 1
    '
    'GridLookUpEdit1View
    '
    Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
    Me.GridLookUpEdit1View.Name = "GridLookUpEdit1View"
    Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
    Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
    '
    'LayoutControlGroup1
    '
    Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
    Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3})
    Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
    Me.LayoutControlGroup1.Size = New System.Drawing.Size(1027, 545)
    Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
    Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
    Me.LayoutControlGroup1.TextVisible = False
    '
    'LayoutControlGroup2
    '
    Me.LayoutControlGroup2.CustomizationFormText = "Search Criteria"
    Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycLocation, Me.lycItems, Me.lycBatchNo, Me.lycLotNo, Me.lycSerial, Me.lycPacking, Me.lycLocationMulti, Me.lycItemsMulti, Me.lycSerialMulti, Me.lycRdPrint, Me.lycSearchButton, Me.EmptySpaceItem2, Me.lycCheckEditIncludeEmptyStock})
    Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
    Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
    Me.LayoutControlGroup2.Size = New System.Drawing.Size(1025, 135)
    Me.LayoutControlGroup2.Text = "Search Criteria"
    '
    'lycLocation
    '
    Me.lycLocation.Control = Me.glkLocation
    Me.lycLocation.CustomizationFormText = "lycLocation"
    Me.lycLocation.Location = New System.Drawing.Point(208, 0)
    Me.lycLocation.Name = "lycLocation"
    Me.lycLocation.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycLocation.Size = New System.Drawing.Size(382, 27)
    Me.lycLocation.Text = "Location"
    Me.lycLocation.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycLocation.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycItems
    '
    Me.lycItems.Control = Me.glkItem
    Me.lycItems.CustomizationFormText = "Item Code"
    Me.lycItems.Location = New System.Drawing.Point(208, 27)
    Me.lycItems.Name = "lycItems"
    Me.lycItems.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycItems.Size = New System.Drawing.Size(382, 27)
    Me.lycItems.Text = "Item Code"
    Me.lycItems.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycItems.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycBatchNo
    '
    Me.lycBatchNo.Control = Me.txtBatchNo
    Me.lycBatchNo.CustomizationFormText = "lycBatchNo"
    Me.lycBatchNo.Location = New System.Drawing.Point(645, 0)
    Me.lycBatchNo.Name = "lycBatchNo"
    Me.lycBatchNo.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycBatchNo.Size = New System.Drawing.Size(374, 27)
    Me.lycBatchNo.Text = "Batch No"
    Me.lycBatchNo.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycBatchNo.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycLotNo
    '
    Me.lycLotNo.Control = Me.txtLotNo
    Me.lycLotNo.CustomizationFormText = "lycLotNo"
    Me.lycLotNo.Location = New System.Drawing.Point(645, 27)
    Me.lycLotNo.Name = "lycLotNo"
    Me.lycLotNo.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycLotNo.Size = New System.Drawing.Size(374, 27)
    Me.lycLotNo.Text = "Lot No"
    Me.lycLotNo.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycLotNo.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycSerial
    '
    Me.lycSerial.Control = Me.glkSerial
    Me.lycSerial.CustomizationFormText = "Serial No"
    Me.lycSerial.Location = New System.Drawing.Point(208, 54)
    Me.lycSerial.Name = "lycSerial"
    Me.lycSerial.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycSerial.Size = New System.Drawing.Size(382, 27)
    Me.lycSerial.Text = "Serial No"
    Me.lycSerial.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycSerial.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycPacking
    '
    Me.lycPacking.Control = Me.txtPacking
    Me.lycPacking.CustomizationFormText = "Packing"
    Me.lycPacking.Location = New System.Drawing.Point(645, 54)
    Me.lycPacking.Name = "lycPacking"
    Me.lycPacking.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycPacking.Size = New System.Drawing.Size(374, 27)
    Me.lycPacking.Text = "Packing"
    Me.lycPacking.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycPacking.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycLocationMulti
    '
    Me.lycLocationMulti.Control = Me.cmbMultiLoc
    Me.lycLocationMulti.CustomizationFormText = "lycLocationMulti"
    Me.lycLocationMulti.Location = New System.Drawing.Point(590, 0)
    Me.lycLocationMulti.Name = "lycLocationMulti"
    Me.lycLocationMulti.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycLocationMulti.Size = New System.Drawing.Size(55, 27)
    Me.lycLocationMulti.Text = "Multi-Select"
    Me.lycLocationMulti.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycLocationMulti.TextSize = New System.Drawing.Size(0, 0)
    Me.lycLocationMulti.TextToControlDistance = 0
    Me.lycLocationMulti.TextVisible = False
    '
    'lycItemsMulti
    '
    Me.lycItemsMulti.Control = Me.cmdMultiItem
    Me.lycItemsMulti.CustomizationFormText = "lycItemsMulti"
    Me.lycItemsMulti.Location = New System.Drawing.Point(590, 27)
    Me.lycItemsMulti.Name = "lycItemsMulti"
    Me.lycItemsMulti.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycItemsMulti.Size = New System.Drawing.Size(55, 27)
    Me.lycItemsMulti.Text = "Multi-Select"
    Me.lycItemsMulti.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycItemsMulti.TextSize = New System.Drawing.Size(0, 0)
    Me.lycItemsMulti.TextToControlDistance = 0
    Me.lycItemsMulti.TextVisible = False
    '
    'lycSerialMulti
    '
    Me.lycSerialMulti.Control = Me.cmdMultiSerialNo
    Me.lycSerialMulti.CustomizationFormText = "lycSerialMulti"
    Me.lycSerialMulti.Location = New System.Drawing.Point(590, 54)
    Me.lycSerialMulti.Name = "lycSerialMulti"
    Me.lycSerialMulti.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycSerialMulti.Size = New System.Drawing.Size(55, 27)
    Me.lycSerialMulti.Text = "Multi-Select"
    Me.lycSerialMulti.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycSerialMulti.TextSize = New System.Drawing.Size(0, 0)
    Me.lycSerialMulti.TextToControlDistance = 0
    Me.lycSerialMulti.TextVisible = False
    '
    'lycRdPrint
    '
    Me.lycRdPrint.AppearanceItemCaption.Options.UseTextOptions = True
    Me.lycRdPrint.AppearanceItemCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
    Me.lycRdPrint.Control = Me.rdPrint
    Me.lycRdPrint.CustomizationFormText = "Print Option"
    Me.lycRdPrint.Location = New System.Drawing.Point(0, 0)
    Me.lycRdPrint.Name = "lycRdPrint"
    Me.lycRdPrint.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycRdPrint.Size = New System.Drawing.Size(208, 81)
    Me.lycRdPrint.Text = "Print Option"
    Me.lycRdPrint.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycRdPrint.TextSize = New System.Drawing.Size(93, 13)
    '
    'lycSearchButton
    '
    Me.lycSearchButton.Control = Me.cmdSearch
    Me.lycSearchButton.CustomizationFormText = "lycSearchButton"
    Me.lycSearchButton.Location = New System.Drawing.Point(889, 81)
    Me.lycSearchButton.Name = "lycSearchButton"
    Me.lycSearchButton.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycSearchButton.Size = New System.Drawing.Size(130, 30)
    Me.lycSearchButton.Text = "lycSearchButton"
    Me.lycSearchButton.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycSearchButton.TextSize = New System.Drawing.Size(0, 0)
    Me.lycSearchButton.TextToControlDistance = 0
    Me.lycSearchButton.TextVisible = False
    '
    'EmptySpaceItem2
    '
    Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
    Me.EmptySpaceItem2.Location = New System.Drawing.Point(444, 81)
    Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
    Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.EmptySpaceItem2.Size = New System.Drawing.Size(445, 30)
    Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
    Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
    '
    'lycCheckEditIncludeEmptyStock
    '
    Me.lycCheckEditIncludeEmptyStock.Control = Me.chkIncludeEmptyStock
    Me.lycCheckEditIncludeEmptyStock.CustomizationFormText = "lycCheckEditIncludeEmptyStock"
    Me.lycCheckEditIncludeEmptyStock.Location = New System.Drawing.Point(0, 81)
    Me.lycCheckEditIncludeEmptyStock.Name = "lycCheckEditIncludeEmptyStock"
    Me.lycCheckEditIncludeEmptyStock.Size = New System.Drawing.Size(444, 30)
    Me.lycCheckEditIncludeEmptyStock.Text = "lycCheckEditIncludeEmptyStock"
    Me.lycCheckEditIncludeEmptyStock.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycCheckEditIncludeEmptyStock.TextSize = New System.Drawing.Size(0, 0)
    Me.lycCheckEditIncludeEmptyStock.TextToControlDistance = 0
    Me.lycCheckEditIncludeEmptyStock.TextVisible = False
    '
    'LayoutControlGroup3
    '
    Me.LayoutControlGroup3.CustomizationFormText = "Grid"
    Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycGridData, Me.lycBtnClose, Me.lycPrintButton, Me.EmptySpaceItem1, Me.lycCheckAll, Me.lyccmdClear})
    Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 135)
    Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
    Me.LayoutControlGroup3.Size = New System.Drawing.Size(1025, 408)
    Me.LayoutControlGroup3.Text = "Grid"
    '
    'lycGridData
    '
    Me.lycGridData.Control = Me.gcStockInfo
    Me.lycGridData.CustomizationFormText = "lycGridData"
    Me.lycGridData.Location = New System.Drawing.Point(0, 0)
    Me.lycGridData.Name = "lycGridData"
    Me.lycGridData.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycGridData.Size = New System.Drawing.Size(1019, 354)
    Me.lycGridData.Text = "lycGridData"
    Me.lycGridData.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycGridData.TextSize = New System.Drawing.Size(0, 0)
    Me.lycGridData.TextToControlDistance = 0
    Me.lycGridData.TextVisible = False
    '
    'lycBtnClose
    '
    Me.lycBtnClose.Control = Me.cmdClose
    Me.lycBtnClose.CustomizationFormText = "lycBtnClose"
    Me.lycBtnClose.Location = New System.Drawing.Point(903, 354)
    Me.lycBtnClose.Name = "lycBtnClose"
    Me.lycBtnClose.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycBtnClose.Size = New System.Drawing.Size(116, 30)
    Me.lycBtnClose.Text = "lycBtnClose"
    Me.lycBtnClose.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycBtnClose.TextSize = New System.Drawing.Size(0, 0)
    Me.lycBtnClose.TextToControlDistance = 0
    Me.lycBtnClose.TextVisible = False
    '
    'lycPrintButton
    '
    Me.lycPrintButton.Control = Me.cmdPrint
    Me.lycPrintButton.CustomizationFormText = "lycPrintButton"
    Me.lycPrintButton.Location = New System.Drawing.Point(796, 354)
    Me.lycPrintButton.Name = "lycPrintButton"
    Me.lycPrintButton.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lycPrintButton.Size = New System.Drawing.Size(107, 30)
    Me.lycPrintButton.Text = "lycPrintButton"
    Me.lycPrintButton.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycPrintButton.TextSize = New System.Drawing.Size(0, 0)
    Me.lycPrintButton.TextToControlDistance = 0
    Me.lycPrintButton.TextVisible = False
    '
    'EmptySpaceItem1
    '
    Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
    Me.EmptySpaceItem1.Location = New System.Drawing.Point(205, 354)
    Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
    Me.EmptySpaceItem1.Size = New System.Drawing.Size(591, 30)
    Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
    Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
    '
    'lycCheckAll
    '
    Me.lycCheckAll.Control = Me.chkcheckall
    Me.lycCheckAll.CustomizationFormText = "lycCheckAll"
    Me.lycCheckAll.Location = New System.Drawing.Point(0, 354)
    Me.lycCheckAll.Name = "lycCheckAll"
    Me.lycCheckAll.Size = New System.Drawing.Size(91, 30)
    Me.lycCheckAll.Text = "lycCheckAll"
    Me.lycCheckAll.TextLocation = DevExpress.Utils.Locations.Left
    Me.lycCheckAll.TextSize = New System.Drawing.Size(0, 0)
    Me.lycCheckAll.TextToControlDistance = 0
    Me.lycCheckAll.TextVisible = False
    '
    'lyccmdClear
    '
    Me.lyccmdClear.Control = Me.cmdClear
    Me.lyccmdClear.CustomizationFormText = "LayoutControlItem1"
    Me.lyccmdClear.Location = New System.Drawing.Point(91, 354)
    Me.lyccmdClear.Name = "lyccmdClear"
    Me.lyccmdClear.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
    Me.lyccmdClear.Size = New System.Drawing.Size(114, 30)
    Me.lyccmdClear.Text = "LayoutControlItem1"
    Me.lyccmdClear.TextLocation = DevExpress.Utils.Locations.Left
    Me.lyccmdClear.TextSize = New System.Drawing.Size(0, 0)
    Me.lyccmdClear.TextToControlDistance = 0
    Me.lyccmdClear.TextVisible = False
    '
    'CheckEdit1
    '
    Me.CheckEdit1.Location = New System.Drawing.Point(10, 109)
    Me.CheckEdit1.Name = "CheckEdit1"
    Me.CheckEdit1.Properties.Caption = "Include Empty Stock"
    Me.CheckEdit1.Size = New System.Drawing.Size(433, 19)
    Me.CheckEdit1.StyleController = Me.lycMain
    Me.CheckEdit1.TabIndex = 16
    '
    'XtraFrmLabelReprint
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(1027, 545)
    Me.Controls.Add(Me.lycMain)
    Me.Name = "XtraFrmLabelReprint"
    Me.Text = "Label Print"
    CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.lycMain.ResumeLayout(False)
    CType(Me.chkIncludeEmptyStock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkcheckall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.rdPrint.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gcStockInfo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gvStockInfo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtPacking.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtLotNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtBatchNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.glkSerial.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.glkItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.glkLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycLocation, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycItems, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycBatchNo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycLotNo, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycSerial, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycPacking, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycLocationMulti, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycItemsMulti, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycSerialMulti, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycRdPrint, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycSearchButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycCheckEditIncludeEmptyStock, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycGridData, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycBtnClose, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycPrintButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lycCheckAll, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.lyccmdClear, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
  Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
  Friend WithEvents glkLocation As DevExpress.XtraEditors.GridLookUpEdit
  Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents lycLocation As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents glkItem As DevExpress.XtraEditors.GridLookUpEdit
  Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents lycItems As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents glkSerial As DevExpress.XtraEditors.GridLookUpEdit
  Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents lycSerial As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents txtBatchNo As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lycBatchNo As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents txtPacking As DevExpress.XtraEditors.TextEdit
  Friend WithEvents txtLotNo As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lycLotNo As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents lycPacking As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents cmbMultiLoc As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lycLocationMulti As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents cmdMultiItem As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lycItemsMulti As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents gcStockInfo As DevExpress.XtraGrid.GridControl
  Friend WithEvents gvStockInfo As DevExpress.XtraGrid.Views.Grid.GridView
  Friend WithEvents cmdMultiSerialNo As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lycSerialMulti As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents lycGridData As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents rdPrint As DevExpress.XtraEditors.RadioGroup
  Friend WithEvents lycRdPrint As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lycBtnClose As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents cmdPrint As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lycPrintButton As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lycSearchButton As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
  Friend WithEvents chkcheckall As DevExpress.XtraEditors.CheckEdit
  Friend WithEvents lycCheckAll As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lyccmdClear As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents chkIncludeEmptyStock As DevExpress.XtraEditors.CheckEdit
  Friend WithEvents lycCheckEditIncludeEmptyStock As DevExpress.XtraLayout.LayoutControlItem
  Friend WithEvents CheckEdit1 As DevExpress.XtraEditors.CheckEdit
End Class

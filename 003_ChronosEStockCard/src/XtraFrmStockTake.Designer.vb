Partial Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmStockTake))
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.txtNoSample = New System.Windows.Forms.TextBox
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.chkEmpty = New DevExpress.XtraEditors.CheckEdit
        Me.chkNoMove = New DevExpress.XtraEditors.CheckEdit
        Me.rbRandom = New System.Windows.Forms.RadioButton
        Me.chkLower = New DevExpress.XtraEditors.CheckEdit
        Me.rbTxnNo = New System.Windows.Forms.RadioButton
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.rbLocation = New System.Windows.Forms.RadioButton
        Me.cboItemCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridLookUpEdit2View = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.rbHitRank = New System.Windows.Forms.RadioButton
        Me.cboLctCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.chkMedium = New DevExpress.XtraEditors.CheckEdit
        Me.cmdHitRank = New DevExpress.XtraEditors.SimpleButton
        Me.cboRTxnNo = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdRFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLocation = New DevExpress.XtraEditors.SimpleButton
        Me.rbItem = New System.Windows.Forms.RadioButton
        Me.lblStatusText = New System.Windows.Forms.Label
        Me.chkHigh = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lyRmk = New DevExpress.XtraLayout.LayoutControlItem
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.gdStockTake = New DevExpress.XtraGrid.GridControl
        Me.gvStockTake = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridView
        Me.GridBand1 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.check = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.status = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolLct = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolItemCode = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolItemDesc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolSerialNo = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolQty = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolUOM = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcExpiryDate = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.GridBand2 = New DevExpress.XtraGrid.Views.BandedGrid.GridBand
        Me.gcolVerifySerialNo = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolVerifyQty = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolVerifyItemCode = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolVerifyItemDesc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolVerifyUOM = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.gcolRemark = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.status_desc = New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.cmdAdjust = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintLbl = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintList = New DevExpress.XtraEditors.SimpleButton
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lycStockTakeGrid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClear = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycVoid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycSave = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrintList = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycPrintLabel = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycAdjust = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycClose = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkEmpty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkNoMove.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLower.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboItemCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit2View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLctCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMedium.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRTxnNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkHigh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyRmk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.gdStockTake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStockTake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycStockTakeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycClear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycVoid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycPrintList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycPrintLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycAdjust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'txtNoSample
        Me.txtNoSample.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNoSample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNoSample.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3507288), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoSample.Location = New System.Drawing.Point(152, 118)
        Me.txtNoSample.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtNoSample.Name = CustomResource.ResourceStrings.GetString(3507304)
        Me.txtNoSample.Size = New System.Drawing.Size(20, 20)
        Me.txtNoSample.TabIndex = 10
        'cmdFind
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3507330), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.Appearance.Options.UseFont = True
        Me.cmdFind.Location = New System.Drawing.Point(79, 270)
        Me.cmdFind.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdFind.Name = CustomResource.ResourceStrings.GetString(3507346)
        Me.cmdFind.Size = New System.Drawing.Size(103, 22)
        Me.cmdFind.StyleController = Me.LayoutControl1
        Me.cmdFind.TabIndex = 17
        Me.cmdFind.Text = CustomResource.ResourceStrings.GetString(3507364)
        'LayoutControl1
        Me.LayoutControl1.AllowCustomizationMenu = False
        Me.LayoutControl1.Controls.Add(Me.chkEmpty)
        Me.LayoutControl1.Controls.Add(Me.chkNoMove)
        Me.LayoutControl1.Controls.Add(Me.rbRandom)
        Me.LayoutControl1.Controls.Add(Me.chkLower)
        Me.LayoutControl1.Controls.Add(Me.rbTxnNo)
        Me.LayoutControl1.Controls.Add(Me.txtRemark)
        Me.LayoutControl1.Controls.Add(Me.txtNoSample)
        Me.LayoutControl1.Controls.Add(Me.rbLocation)
        Me.LayoutControl1.Controls.Add(Me.cmdFind)
        Me.LayoutControl1.Controls.Add(Me.cboItemCode)
        Me.LayoutControl1.Controls.Add(Me.rbHitRank)
        Me.LayoutControl1.Controls.Add(Me.cboLctCode)
        Me.LayoutControl1.Controls.Add(Me.chkMedium)
        Me.LayoutControl1.Controls.Add(Me.cmdHitRank)
        Me.LayoutControl1.Controls.Add(Me.cboRTxnNo)
        Me.LayoutControl1.Controls.Add(Me.cmdRFilter)
        Me.LayoutControl1.Controls.Add(Me.cmdLocation)
        Me.LayoutControl1.Controls.Add(Me.rbItem)
        Me.LayoutControl1.Controls.Add(Me.lblStatusText)
        Me.LayoutControl1.Controls.Add(Me.chkHigh)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LayoutControl1.Name = CustomResource.ResourceStrings.GetString(3507382)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(194, 639)
        Me.LayoutControl1.TabIndex = 76
        Me.LayoutControl1.Text = CustomResource.ResourceStrings.GetString(3507414)
        'chkEmpty
        Me.chkEmpty.EditValue = True
        Me.chkEmpty.Enabled = False
        Me.chkEmpty.Location = New System.Drawing.Point(82, 142)
        Me.chkEmpty.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkEmpty.Name = CustomResource.ResourceStrings.GetString(3507446)
        Me.chkEmpty.Properties.Caption = CustomResource.ResourceStrings.GetString(3507466)
        Me.chkEmpty.Size = New System.Drawing.Size(90, 19)
        Me.chkEmpty.StyleController = Me.LayoutControl1
        Me.chkEmpty.TabIndex = 50
        'chkNoMove
        Me.chkNoMove.Enabled = False
        Me.chkNoMove.Location = New System.Drawing.Point(77, 249)
        Me.chkNoMove.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkNoMove.Name = CustomResource.ResourceStrings.GetString(3507492)
        Me.chkNoMove.Properties.Caption = CustomResource.ResourceStrings.GetString(3507514)
        Me.chkNoMove.Size = New System.Drawing.Size(107, 19)
        Me.chkNoMove.StyleController = Me.LayoutControl1
        Me.chkNoMove.TabIndex = 16
        'rbRandom
        Me.rbRandom.BackColor = System.Drawing.Color.Transparent
        Me.rbRandom.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3507554), 8.25!)
        Me.rbRandom.Location = New System.Drawing.Point(12, 118)
        Me.rbRandom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rbRandom.Name = CustomResource.ResourceStrings.GetString(3507570)
        Me.rbRandom.Size = New System.Drawing.Size(66, 25)
        Me.rbRandom.TabIndex = 9
        Me.rbRandom.TabStop = True
        Me.rbRandom.Text = CustomResource.ResourceStrings.GetString(3507590)
        Me.rbRandom.UseVisualStyleBackColor = False
        'chkLower
        Me.chkLower.Enabled = False
        Me.chkLower.Location = New System.Drawing.Point(77, 230)
        Me.chkLower.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkLower.Name = CustomResource.ResourceStrings.GetString(3507608)
        Me.chkLower.Properties.Caption = CustomResource.ResourceStrings.GetString(3507628)
        Me.chkLower.Size = New System.Drawing.Size(107, 19)
        Me.chkLower.StyleController = Me.LayoutControl1
        Me.chkLower.TabIndex = 15
        'rbTxnNo
        Me.rbTxnNo.BackColor = System.Drawing.Color.Transparent
        Me.rbTxnNo.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3507640), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTxnNo.Location = New System.Drawing.Point(12, 12)
        Me.rbTxnNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rbTxnNo.Name = CustomResource.ResourceStrings.GetString(3507656)
        Me.rbTxnNo.Size = New System.Drawing.Size(106, 32)
        Me.rbTxnNo.TabIndex = 1
        Me.rbTxnNo.TabStop = True
        Me.rbTxnNo.Text = CustomResource.ResourceStrings.GetString(3507674)
        Me.rbTxnNo.UseVisualStyleBackColor = False
        'txtRemark
        Me.txtRemark.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRemark.Location = New System.Drawing.Point(12, 312)
        Me.txtRemark.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = CustomResource.ResourceStrings.GetString(3507708)
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRemark.Size = New System.Drawing.Size(170, 315)
        Me.txtRemark.TabIndex = 18
        'rbLocation
        Me.rbLocation.BackColor = System.Drawing.Color.Transparent
        Me.rbLocation.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3507730), 8.25!)
        Me.rbLocation.Location = New System.Drawing.Point(12, 60)
        Me.rbLocation.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rbLocation.Name = CustomResource.ResourceStrings.GetString(3507746)
        Me.rbLocation.Size = New System.Drawing.Size(68, 25)
        Me.rbLocation.TabIndex = 3
        Me.rbLocation.TabStop = True
        Me.rbLocation.Text = CustomResource.ResourceStrings.GetString(3507770)
        Me.rbLocation.UseVisualStyleBackColor = False
        'cboItemCode
        Me.cboItemCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboItemCode.EditValue = CustomResource.ResourceStrings.GetString(3507802)
        Me.cboItemCode.EnterMoveNextControl = True
        Me.cboItemCode.Location = New System.Drawing.Point(84, 89)
        Me.cboItemCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboItemCode.Name = CustomResource.ResourceStrings.GetString(3507844)
        Me.cboItemCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboItemCode.Properties.ImmediatePopup = True
        Me.cboItemCode.Properties.PopupFormMinSize = New System.Drawing.Size(580, 0)
        Me.cboItemCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboItemCode.Properties.ValidateOnEnterKey = True
        Me.cboItemCode.Properties.View = Me.GridLookUpEdit2View
        Me.cboItemCode.Size = New System.Drawing.Size(50, 20)
        Me.cboItemCode.StyleController = Me.LayoutControl1
        ToolTipTitleItem19.Text = CustomResource.ResourceStrings.GetString(3507870)
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = CustomResource.ResourceStrings.GetString(3507894)
        SuperToolTip2.Items.Add(ToolTipTitleItem19)
        SuperToolTip2.Items.Add(ToolTipItem16)
        Me.cboItemCode.SuperTip = SuperToolTip2
        Me.cboItemCode.TabIndex = 7
        'GridLookUpEdit2View
        Me.GridLookUpEdit2View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit2View.Name = CustomResource.ResourceStrings.GetString(3507930)
        Me.GridLookUpEdit2View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit2View.OptionsView.ShowGroupPanel = False
        'rbHitRank
        Me.rbHitRank.BackColor = System.Drawing.Color.Transparent
        Me.rbHitRank.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3507972), 8.25!)
        Me.rbHitRank.Location = New System.Drawing.Point(12, 165)
        Me.rbHitRank.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rbHitRank.Name = CustomResource.ResourceStrings.GetString(3507988)
        Me.rbHitRank.Size = New System.Drawing.Size(119, 25)
        Me.rbHitRank.TabIndex = 11
        Me.rbHitRank.TabStop = True
        Me.rbHitRank.Text = CustomResource.ResourceStrings.GetString(3508010)
        Me.rbHitRank.UseVisualStyleBackColor = False
        'cboLctCode
        Me.cboLctCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLctCode.EditValue = CustomResource.ResourceStrings.GetString(3508086)
        Me.cboLctCode.EnterMoveNextControl = True
        Me.cboLctCode.Location = New System.Drawing.Point(84, 60)
        Me.cboLctCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboLctCode.Name = CustomResource.ResourceStrings.GetString(3508128)
        Me.cboLctCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLctCode.Properties.ImmediatePopup = True
        Me.cboLctCode.Properties.PopupFormMinSize = New System.Drawing.Size(580, 0)
        Me.cboLctCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboLctCode.Properties.ValidateOnEnterKey = True
        Me.cboLctCode.Properties.View = Me.GridView1
        Me.cboLctCode.Size = New System.Drawing.Size(50, 20)
        Me.cboLctCode.StyleController = Me.LayoutControl1
        ToolTipTitleItem20.Text = CustomResource.ResourceStrings.GetString(3508152)
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = CustomResource.ResourceStrings.GetString(3508176)
        SuperToolTip3.Items.Add(ToolTipTitleItem20)
        SuperToolTip3.Items.Add(ToolTipItem17)
        Me.cboLctCode.SuperTip = SuperToolTip3
        Me.cboLctCode.TabIndex = 4
        'GridView1
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = CustomResource.ResourceStrings.GetString(3508210)
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        'chkMedium
        Me.chkMedium.Enabled = False
        Me.chkMedium.Location = New System.Drawing.Point(77, 211)
        Me.chkMedium.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkMedium.Name = CustomResource.ResourceStrings.GetString(3508232)
        Me.chkMedium.Properties.Caption = CustomResource.ResourceStrings.GetString(3508254)
        Me.chkMedium.Size = New System.Drawing.Size(107, 19)
        Me.chkMedium.StyleController = Me.LayoutControl1
        Me.chkMedium.TabIndex = 14
        'cmdHitRank
        Me.cmdHitRank.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdHitRank.Image = CType(resources.GetObject(CustomResource.ResourceStrings.GetString(3508272)), System.Drawing.Image)
        Me.cmdHitRank.Location = New System.Drawing.Point(135, 165)
        Me.cmdHitRank.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdHitRank.Name = CustomResource.ResourceStrings.GetString(3508308)
        Me.cmdHitRank.Size = New System.Drawing.Size(47, 22)
        Me.cmdHitRank.StyleController = Me.LayoutControl1
        Me.cmdHitRank.TabIndex = 12
        'cboRTxnNo
        Me.cboRTxnNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRTxnNo.Location = New System.Drawing.Point(122, 12)
        Me.cboRTxnNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboRTxnNo.Name = CustomResource.ResourceStrings.GetString(3508332)
        Me.cboRTxnNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRTxnNo.Properties.ImmediatePopup = True
        Me.cboRTxnNo.Properties.PopupFormMinSize = New System.Drawing.Size(400, 0)
        Me.cboRTxnNo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboRTxnNo.Properties.ValidateOnEnterKey = True
        Me.cboRTxnNo.Properties.View = Me.GridView2
        Me.cboRTxnNo.Size = New System.Drawing.Size(50, 20)
        Me.cboRTxnNo.StyleController = Me.LayoutControl1
        Me.cboRTxnNo.TabIndex = 2
        'GridView2
        Me.GridView2.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView2.Name = CustomResource.ResourceStrings.GetString(3508354)
        Me.GridView2.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView2.OptionsView.ShowGroupPanel = False
        'cmdRFilter
        Me.cmdRFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRFilter.Location = New System.Drawing.Point(138, 89)
        Me.cmdRFilter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdRFilter.Name = CustomResource.ResourceStrings.GetString(3508376)
        Me.cmdRFilter.Size = New System.Drawing.Size(44, 22)
        Me.cmdRFilter.StyleController = Me.LayoutControl1
        ToolTipTitleItem21.Text = CustomResource.ResourceStrings.GetString(3508400)
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = CustomResource.ResourceStrings.GetString(3508424)
        SuperToolTip4.Items.Add(ToolTipTitleItem21)
        SuperToolTip4.Items.Add(ToolTipItem18)
        Me.cmdRFilter.SuperTip = SuperToolTip4
        Me.cmdRFilter.TabIndex = 8
        Me.cmdRFilter.Text = CustomResource.ResourceStrings.GetString(3508470)
        Me.cmdRFilter.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cmdRFilter.ToolTipTitle = CustomResource.ResourceStrings.GetString(3508480)
        'cmdLocation
        Me.cmdLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLocation.Location = New System.Drawing.Point(138, 60)
        Me.cmdLocation.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdLocation.Name = CustomResource.ResourceStrings.GetString(3508502)
        Me.cmdLocation.Size = New System.Drawing.Size(44, 22)
        Me.cmdLocation.StyleController = Me.LayoutControl1
        ToolTipTitleItem22.Text = CustomResource.ResourceStrings.GetString(3508528)
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = CustomResource.ResourceStrings.GetString(3508552)
        SuperToolTip5.Items.Add(ToolTipTitleItem22)
        SuperToolTip5.Items.Add(ToolTipItem19)
        Me.cmdLocation.SuperTip = SuperToolTip5
        Me.cmdLocation.TabIndex = 5
        Me.cmdLocation.Text = CustomResource.ResourceStrings.GetString(3508606)
        Me.cmdLocation.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cmdLocation.ToolTipTitle = CustomResource.ResourceStrings.GetString(3508616)
        'rbItem
        Me.rbItem.BackColor = System.Drawing.Color.Transparent
        Me.rbItem.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3508638), 8.25!)
        Me.rbItem.Location = New System.Drawing.Point(12, 89)
        Me.rbItem.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.rbItem.Name = CustomResource.ResourceStrings.GetString(3508654)
        Me.rbItem.Size = New System.Drawing.Size(68, 25)
        Me.rbItem.TabIndex = 6
        Me.rbItem.TabStop = True
        Me.rbItem.Text = CustomResource.ResourceStrings.GetString(3508670)
        Me.rbItem.UseVisualStyleBackColor = False
        'lblStatusText
        Me.lblStatusText.BackColor = System.Drawing.Color.Transparent
        Me.lblStatusText.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblStatusText.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3508694), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusText.Location = New System.Drawing.Point(122, 36)
        Me.lblStatusText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusText.Name = CustomResource.ResourceStrings.GetString(3508710)
        Me.lblStatusText.Size = New System.Drawing.Size(60, 20)
        Me.lblStatusText.TabIndex = 46
        'chkHigh
        Me.chkHigh.Enabled = False
        Me.chkHigh.Location = New System.Drawing.Point(77, 192)
        Me.chkHigh.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkHigh.Name = CustomResource.ResourceStrings.GetString(3508740)
        Me.chkHigh.Properties.Caption = CustomResource.ResourceStrings.GetString(3508758)
        Me.chkHigh.Size = New System.Drawing.Size(107, 19)
        Me.chkHigh.StyleController = Me.LayoutControl1
        Me.chkHigh.TabIndex = 13
        'LayoutControlGroup1
        Me.LayoutControlGroup1.CustomizationFormText = CustomResource.ResourceStrings.GetString(3508772)
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem18, Me.LayoutControlItem12, Me.LayoutControlItem15, Me.LayoutControlItem14, Me.LayoutControlItem13, Me.LayoutControlItem4, Me.LayoutControlItem9, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem17, Me.LayoutControlItem7, Me.LayoutControlItem16, Me.LayoutControlItem10, Me.EmptySpaceItem1, Me.LayoutControlItem6, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem5, Me.LayoutControlItem2, Me.LayoutControlItem8, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = CustomResource.ResourceStrings.GetString(3508814)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(194, 639)
        Me.LayoutControlGroup1.Text = CustomResource.ResourceStrings.GetString(3508856)
        Me.LayoutControlGroup1.TextVisible = False
        'LayoutControlItem1
        Me.LayoutControlItem1.Control = Me.rbTxnNo
        Me.LayoutControlItem1.CustomizationFormText = CustomResource.ResourceStrings.GetString(3508898)
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(110, 36)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(110, 36)
        Me.LayoutControlItem1.Name = CustomResource.ResourceStrings.GetString(3508938)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(110, 48)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = CustomResource.ResourceStrings.GetString(3508978)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        'LayoutControlItem18
        Me.LayoutControlItem18.Control = Me.txtRemark
        Me.LayoutControlItem18.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509018)
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 284)
        Me.LayoutControlItem18.Name = CustomResource.ResourceStrings.GetString(3509036)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(174, 335)
        Me.LayoutControlItem18.Text = CustomResource.ResourceStrings.GetString(3509078)
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(67, 13)
        'LayoutControlItem12
        Me.LayoutControlItem12.Control = Me.cboRTxnNo
        Me.LayoutControlItem12.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509096)
        Me.LayoutControlItem12.Location = New System.Drawing.Point(110, 0)
        Me.LayoutControlItem12.Name = CustomResource.ResourceStrings.GetString(3509138)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(54, 24)
        Me.LayoutControlItem12.Text = CustomResource.ResourceStrings.GetString(3509180)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        'LayoutControlItem15
        Me.LayoutControlItem15.Control = Me.rbItem
        Me.LayoutControlItem15.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509222)
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 77)
        Me.LayoutControlItem15.Name = CustomResource.ResourceStrings.GetString(3509264)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(72, 29)
        Me.LayoutControlItem15.Text = CustomResource.ResourceStrings.GetString(3509306)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        'LayoutControlItem14
        Me.LayoutControlItem14.Control = Me.rbLocation
        Me.LayoutControlItem14.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509348)
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem14.Name = CustomResource.ResourceStrings.GetString(3509390)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(72, 29)
        Me.LayoutControlItem14.Text = CustomResource.ResourceStrings.GetString(3509432)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        'LayoutControlItem13
        Me.LayoutControlItem13.Control = Me.cboLctCode
        Me.LayoutControlItem13.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509474)
        Me.LayoutControlItem13.Location = New System.Drawing.Point(72, 48)
        Me.LayoutControlItem13.Name = CustomResource.ResourceStrings.GetString(3509516)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(54, 29)
        Me.LayoutControlItem13.Text = CustomResource.ResourceStrings.GetString(3509558)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        'LayoutControlItem4
        Me.LayoutControlItem4.Control = Me.cmdFind
        Me.LayoutControlItem4.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509600)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(67, 258)
        Me.LayoutControlItem4.Name = CustomResource.ResourceStrings.GetString(3509640)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(107, 26)
        Me.LayoutControlItem4.Text = CustomResource.ResourceStrings.GetString(3509680)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        'LayoutControlItem9
        Me.LayoutControlItem9.Control = Me.cmdLocation
        Me.LayoutControlItem9.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509720)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(126, 48)
        Me.LayoutControlItem9.Name = CustomResource.ResourceStrings.GetString(3509760)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(48, 29)
        Me.LayoutControlItem9.Text = CustomResource.ResourceStrings.GetString(3509800)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        'LayoutControlItem3
        Me.LayoutControlItem3.Control = Me.txtNoSample
        Me.LayoutControlItem3.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509840)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(70, 106)
        Me.LayoutControlItem3.Name = CustomResource.ResourceStrings.GetString(3509870)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(94, 24)
        Me.LayoutControlItem3.Text = CustomResource.ResourceStrings.GetString(3509910)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(67, 13)
        'LayoutControlItem5
        Me.LayoutControlItem5.Control = Me.cboItemCode
        Me.LayoutControlItem5.CustomizationFormText = CustomResource.ResourceStrings.GetString(3509940)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(72, 77)
        Me.LayoutControlItem5.Name = CustomResource.ResourceStrings.GetString(3509980)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(54, 29)
        Me.LayoutControlItem5.Text = CustomResource.ResourceStrings.GetString(3510020)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        'LayoutControlItem17
        Me.LayoutControlItem17.Control = Me.rbRandom
        Me.LayoutControlItem17.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510060)
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem17.Name = CustomResource.ResourceStrings.GetString(3510102)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(70, 47)
        Me.LayoutControlItem17.Text = CustomResource.ResourceStrings.GetString(3510144)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        'LayoutControlItem7
        Me.LayoutControlItem7.Control = Me.cmdRFilter
        Me.LayoutControlItem7.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510186)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(126, 77)
        Me.LayoutControlItem7.Name = CustomResource.ResourceStrings.GetString(3510226)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(48, 29)
        Me.LayoutControlItem7.Text = CustomResource.ResourceStrings.GetString(3510266)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        'LayoutControlItem16
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem16.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LayoutControlItem16.Control = Me.rbHitRank
        Me.LayoutControlItem16.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510306)
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 153)
        Me.LayoutControlItem16.Name = CustomResource.ResourceStrings.GetString(3510348)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(123, 29)
        Me.LayoutControlItem16.Text = CustomResource.ResourceStrings.GetString(3510390)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        'LayoutControlItem10
        Me.LayoutControlItem10.Control = Me.lblStatusText
        Me.LayoutControlItem10.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510432)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(110, 24)
        Me.LayoutControlItem10.Name = CustomResource.ResourceStrings.GetString(3510474)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(64, 24)
        Me.LayoutControlItem10.Text = CustomResource.ResourceStrings.GetString(3510516)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        'EmptySpaceItem1
        Me.EmptySpaceItem1.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510558)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 258)
        Me.EmptySpaceItem1.Name = CustomResource.ResourceStrings.GetString(3510592)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(67, 26)
        Me.EmptySpaceItem1.Text = CustomResource.ResourceStrings.GetString(3510626)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem6
        Me.LayoutControlItem6.Control = Me.cmdHitRank
        Me.LayoutControlItem6.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510660)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(123, 153)
        Me.LayoutControlItem6.Name = CustomResource.ResourceStrings.GetString(3510700)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(51, 29)
        Me.LayoutControlItem6.Text = CustomResource.ResourceStrings.GetString(3510740)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        'EmptySpaceItem2
        Me.EmptySpaceItem2.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510780)
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(164, 106)
        Me.EmptySpaceItem2.Name = CustomResource.ResourceStrings.GetString(3510814)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(10, 47)
        Me.EmptySpaceItem2.Text = CustomResource.ResourceStrings.GetString(3510848)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem3
        Me.EmptySpaceItem3.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510882)
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 182)
        Me.EmptySpaceItem3.Name = CustomResource.ResourceStrings.GetString(3510916)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(67, 76)
        Me.EmptySpaceItem3.Text = CustomResource.ResourceStrings.GetString(3510950)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem5
        Me.EmptySpaceItem5.CustomizationFormText = CustomResource.ResourceStrings.GetString(3510984)
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(164, 0)
        Me.EmptySpaceItem5.Name = CustomResource.ResourceStrings.GetString(3511018)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(10, 24)
        Me.EmptySpaceItem5.Text = CustomResource.ResourceStrings.GetString(3511052)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem2
        Me.LayoutControlItem2.Control = Me.chkHigh
        Me.LayoutControlItem2.CustomizationFormText = CustomResource.ResourceStrings.GetString(3511086)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(67, 182)
        Me.LayoutControlItem2.Name = CustomResource.ResourceStrings.GetString(3511126)
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(107, 19)
        Me.LayoutControlItem2.Text = CustomResource.ResourceStrings.GetString(3511166)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        'LayoutControlItem8
        Me.LayoutControlItem8.Control = Me.chkMedium
        Me.LayoutControlItem8.CustomizationFormText = CustomResource.ResourceStrings.GetString(3511206)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(67, 201)
        Me.LayoutControlItem8.Name = CustomResource.ResourceStrings.GetString(3511246)
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(107, 19)
        Me.LayoutControlItem8.Text = CustomResource.ResourceStrings.GetString(3511286)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        'LayoutControlItem19
        Me.LayoutControlItem19.Control = Me.chkLower
        Me.LayoutControlItem19.CustomizationFormText = CustomResource.ResourceStrings.GetString(3511326)
        Me.LayoutControlItem19.Location = New System.Drawing.Point(67, 220)
        Me.LayoutControlItem19.Name = CustomResource.ResourceStrings.GetString(3511368)
        Me.LayoutControlItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem19.Size = New System.Drawing.Size(107, 19)
        Me.LayoutControlItem19.Text = CustomResource.ResourceStrings.GetString(3511410)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        'LayoutControlItem20
        Me.LayoutControlItem20.Control = Me.chkNoMove
        Me.LayoutControlItem20.CustomizationFormText = CustomResource.ResourceStrings.GetString(3511452)
        Me.LayoutControlItem20.Location = New System.Drawing.Point(67, 239)
        Me.LayoutControlItem20.Name = CustomResource.ResourceStrings.GetString(3511494)
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(107, 19)
        Me.LayoutControlItem20.Text = CustomResource.ResourceStrings.GetString(3511536)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        'LayoutControlItem21
        Me.LayoutControlItem21.Control = Me.chkEmpty
        Me.LayoutControlItem21.CustomizationFormText = CustomResource.ResourceStrings.GetString(3511578)
        Me.LayoutControlItem21.Location = New System.Drawing.Point(70, 130)
        Me.LayoutControlItem21.Name = CustomResource.ResourceStrings.GetString(3511620)
        Me.LayoutControlItem21.Size = New System.Drawing.Size(94, 23)
        Me.LayoutControlItem21.Text = CustomResource.ResourceStrings.GetString(3511662)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        'lyRmk
        Me.lyRmk.CustomizationFormText = CustomResource.ResourceStrings.GetString(3511704)
        Me.lyRmk.Location = New System.Drawing.Point(0, 212)
        Me.lyRmk.Name = CustomResource.ResourceStrings.GetString(3511722)
        Me.lyRmk.Size = New System.Drawing.Size(347, 374)
        Me.lyRmk.Text = CustomResource.ResourceStrings.GetString(3511736)
        Me.lyRmk.TextLocation = DevExpress.Utils.Locations.Top
        Me.lyRmk.TextSize = New System.Drawing.Size(40, 20)
        Me.lyRmk.TextToControlDistance = 5
        'DockManager1
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {CustomResource.ResourceStrings.GetString(3511754), CustomResource.ResourceStrings.GetString(3511826), CustomResource.ResourceStrings.GetString(3511890), CustomResource.ResourceStrings.GetString(3511978)})
        'BarAndDockingController1
        Me.BarAndDockingController1.PropertiesBar.AllowLinkLighting = False
        'DockPanel1
        Me.DockPanel1.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.DockPanel1.Appearance.Options.UseBackColor = True
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.FloatSize = New System.Drawing.Size(152, 609)
        Me.DockPanel1.ID = New System.Guid(CustomResource.ResourceStrings.GetString(3512062))
        Me.DockPanel1.Location = New System.Drawing.Point(0, 0)
        Me.DockPanel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DockPanel1.Name = CustomResource.ResourceStrings.GetString(3512138)
        Me.DockPanel1.Options.AllowDockBottom = False
        Me.DockPanel1.Options.AllowDockFill = False
        Me.DockPanel1.Options.AllowDockRight = False
        Me.DockPanel1.Options.AllowDockTop = False
        Me.DockPanel1.Options.ShowCloseButton = False
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(200, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(200, 667)
        Me.DockPanel1.Text = CustomResource.ResourceStrings.GetString(3512162)
        'DockPanel1_Container
        Me.DockPanel1_Container.Controls.Add(Me.LayoutControl1)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 25)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DockPanel1_Container.Name = CustomResource.ResourceStrings.GetString(3512192)
        Me.DockPanel1_Container.Size = New System.Drawing.Size(194, 639)
        Me.DockPanel1_Container.TabIndex = 0
        'lycMain
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.gdStockTake)
        Me.lycMain.Controls.Add(Me.cmdAdjust)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdPrintLbl)
        Me.lycMain.Controls.Add(Me.cmdPrintList)
        Me.lycMain.Controls.Add(Me.cmdVoid)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Location = New System.Drawing.Point(200, 0)
        Me.lycMain.Name = CustomResource.ResourceStrings.GetString(3512236)
        Me.lycMain.Root = Me.LayoutControlGroup2
        Me.lycMain.Size = New System.Drawing.Size(1162, 667)
        Me.lycMain.TabIndex = 1
        Me.lycMain.Text = CustomResource.ResourceStrings.GetString(3512254)
        'cmdClose
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3512286), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(1015, 640)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdClose.Name = CustomResource.ResourceStrings.GetString(3512302)
        Me.cmdClose.Size = New System.Drawing.Size(142, 22)
        Me.cmdClose.StyleController = Me.lycMain
        Me.cmdClose.TabIndex = 43
        Me.cmdClose.Text = CustomResource.ResourceStrings.GetString(3512322)
        'gdStockTake
        Me.gdStockTake.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gdStockTake.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gdStockTake.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3512336), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridLevelNode1.RelationName = CustomResource.ResourceStrings.GetString(3512352)
        GridLevelNode2.RelationName = CustomResource.ResourceStrings.GetString(3512368)
        Me.gdStockTake.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1, GridLevelNode2})
        Me.gdStockTake.Location = New System.Drawing.Point(5, 5)
        Me.gdStockTake.LookAndFeel.SkinName = CustomResource.ResourceStrings.GetString(3512384)
        Me.gdStockTake.MainView = Me.gvStockTake
        Me.gdStockTake.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gdStockTake.Name = CustomResource.ResourceStrings.GetString(3512410)
        Me.gdStockTake.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageEdit1, Me.RepTextEdit})
        Me.gdStockTake.Size = New System.Drawing.Size(1152, 631)
        Me.gdStockTake.TabIndex = 22
        Me.gdStockTake.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStockTake})
        'gvStockTake
        Me.gvStockTake.Appearance.BandPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.BandPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockTake.Appearance.BandPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.BandPanel.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3512436), 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvStockTake.Appearance.BandPanel.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.BandPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.BandPanel.Options.UseBackColor = True
        Me.gvStockTake.Appearance.BandPanel.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.BandPanel.Options.UseFont = True
        Me.gvStockTake.Appearance.BandPanel.Options.UseForeColor = True
        Me.gvStockTake.Appearance.BandPanelBackground.BackColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.BandPanelBackground.Options.UseBackColor = True
        Me.gvStockTake.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockTake.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvStockTake.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvStockTake.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvStockTake.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvStockTake.Appearance.Empty.Options.UseBackColor = True
        Me.gvStockTake.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvStockTake.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvStockTake.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockTake.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvStockTake.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvStockTake.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvStockTake.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvStockTake.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvStockTake.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvStockTake.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvStockTake.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvStockTake.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvStockTake.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvStockTake.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvStockTake.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvStockTake.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockTake.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvStockTake.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvStockTake.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockTake.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockTake.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvStockTake.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvStockTake.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockTake.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockTake.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvStockTake.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvStockTake.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.gvStockTake.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gvStockTake.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.gvStockTake.Appearance.GroupPanel.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3512452), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvStockTake.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvStockTake.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.GroupPanel.Options.UseFont = True
        Me.gvStockTake.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvStockTake.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockTake.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockTake.Appearance.GroupRow.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3512468), 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvStockTake.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvStockTake.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.GroupRow.Options.UseFont = True
        Me.gvStockTake.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvStockTake.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockTake.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockTake.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockTake.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvStockTake.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvStockTake.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvStockTake.Appearance.HeaderPanelBackground.BackColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.HeaderPanelBackground.Options.UseBackColor = True
        Me.gvStockTake.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockTake.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvStockTake.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvStockTake.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvStockTake.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvStockTake.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvStockTake.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.OddRow.Options.UseBackColor = True
        Me.gvStockTake.Appearance.OddRow.Options.UseForeColor = True
        Me.gvStockTake.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvStockTake.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvStockTake.Appearance.Preview.Options.UseBackColor = True
        Me.gvStockTake.Appearance.Preview.Options.UseForeColor = True
        Me.gvStockTake.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvStockTake.Appearance.Row.Options.UseBackColor = True
        Me.gvStockTake.Appearance.Row.Options.UseForeColor = True
        Me.gvStockTake.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvStockTake.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvStockTake.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvStockTake.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvStockTake.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvStockTake.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvStockTake.Appearance.VertLine.Options.UseBackColor = True
        Me.gvStockTake.Bands.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.GridBand() {Me.GridBand1, Me.GridBand2})
        Me.gvStockTake.Columns.AddRange(New DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn() {Me.check, Me.status, Me.status_desc, Me.gcolLct, Me.gcolItemCode, Me.gcolItemDesc, Me.gcolSerialNo, Me.gcolQty, Me.gcolUOM, Me.gcExpiryDate, Me.gcolVerifySerialNo, Me.gcolVerifyQty, Me.gcolVerifyItemCode, Me.gcolVerifyItemDesc, Me.gcolVerifyUOM, Me.gcolRemark})
        Me.gvStockTake.CustomizationFormBounds = New System.Drawing.Rectangle(737, 375, 217, 193)
        Me.gvStockTake.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvStockTake.GridControl = Me.gdStockTake
        Me.gvStockTake.GroupPanelText = CustomResource.ResourceStrings.GetString(3512484)
        Me.gvStockTake.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvStockTake.Name = CustomResource.ResourceStrings.GetString(3512528)
        Me.gvStockTake.OptionsPrint.AutoWidth = False
        Me.gvStockTake.OptionsView.ColumnAutoWidth = False
        Me.gvStockTake.OptionsView.EnableAppearanceEvenRow = True
        Me.gvStockTake.OptionsView.EnableAppearanceOddRow = True
        Me.gvStockTake.PaintStyleName = CustomResource.ResourceStrings.GetString(3512554)
        Me.gvStockTake.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.status, DevExpress.Data.ColumnSortOrder.Descending)})
        Me.gvStockTake.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        'GridBand1
        Me.GridBand1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand1.Caption = CustomResource.ResourceStrings.GetString(3512572)
        Me.GridBand1.Columns.Add(Me.check)
        Me.GridBand1.Columns.Add(Me.status)
        Me.GridBand1.Columns.Add(Me.gcolLct)
        Me.GridBand1.Columns.Add(Me.gcolItemCode)
        Me.GridBand1.Columns.Add(Me.gcolItemDesc)
        Me.GridBand1.Columns.Add(Me.gcolSerialNo)
        Me.GridBand1.Columns.Add(Me.gcolQty)
        Me.GridBand1.Columns.Add(Me.gcolUOM)
        Me.GridBand1.Columns.Add(Me.gcExpiryDate)
        Me.GridBand1.MinWidth = 20
        Me.GridBand1.Name = CustomResource.ResourceStrings.GetString(3512604)
        Me.GridBand1.OptionsBand.AllowMove = False
        Me.GridBand1.OptionsBand.ShowInCustomizationForm = False
        Me.GridBand1.Width = 531
        'check
        Me.check.FieldName = CustomResource.ResourceStrings.GetString(3512626)
        Me.check.ImageAlignment = System.Drawing.StringAlignment.Center
        Me.check.Name = CustomResource.ResourceStrings.GetString(3512640)
        Me.check.UnboundType = DevExpress.Data.UnboundColumnType.Boolean
        Me.check.Width = 21
        'status
        Me.status.Caption = CustomResource.ResourceStrings.GetString(3512654)
        Me.status.FieldName = CustomResource.ResourceStrings.GetString(3512670)
        Me.status.Name = CustomResource.ResourceStrings.GetString(3512692)
        Me.status.OptionsColumn.AllowEdit = False
        Me.status.OptionsColumn.AllowFocus = False
        Me.status.Width = 43
        'gcolLct
        Me.gcolLct.Caption = CustomResource.ResourceStrings.GetString(3512708)
        Me.gcolLct.FieldName = CustomResource.ResourceStrings.GetString(3512738)
        Me.gcolLct.Name = CustomResource.ResourceStrings.GetString(3512758)
        Me.gcolLct.OptionsColumn.AllowEdit = False
        Me.gcolLct.OptionsColumn.AllowFocus = False
        Me.gcolLct.Visible = True
        Me.gcolLct.Width = 86
        'gcolItemCode
        Me.gcolItemCode.Caption = CustomResource.ResourceStrings.GetString(3512776)
        Me.gcolItemCode.FieldName = CustomResource.ResourceStrings.GetString(3512798)
        Me.gcolItemCode.Name = CustomResource.ResourceStrings.GetString(3512820)
        Me.gcolItemCode.OptionsColumn.AllowEdit = False
        Me.gcolItemCode.OptionsColumn.AllowFocus = False
        Me.gcolItemCode.Visible = True
        Me.gcolItemCode.Width = 74
        'gcolItemDesc
        Me.gcolItemDesc.Caption = CustomResource.ResourceStrings.GetString(3512848)
        Me.gcolItemDesc.FieldName = CustomResource.ResourceStrings.GetString(3512884)
        Me.gcolItemDesc.Name = CustomResource.ResourceStrings.GetString(3512906)
        Me.gcolItemDesc.OptionsColumn.AllowEdit = False
        Me.gcolItemDesc.OptionsColumn.AllowFocus = False
        Me.gcolItemDesc.Visible = True
        Me.gcolItemDesc.Width = 77
        'gcolSerialNo
        Me.gcolSerialNo.Caption = CustomResource.ResourceStrings.GetString(3512934)
        Me.gcolSerialNo.FieldName = CustomResource.ResourceStrings.GetString(3512956)
        Me.gcolSerialNo.Name = CustomResource.ResourceStrings.GetString(3512978)
        Me.gcolSerialNo.OptionsColumn.AllowEdit = False
        Me.gcolSerialNo.OptionsColumn.AllowFocus = False
        Me.gcolSerialNo.Visible = True
        Me.gcolSerialNo.Width = 86
        'gcolQty
        Me.gcolQty.Caption = CustomResource.ResourceStrings.GetString(3513006)
        Me.gcolQty.FieldName = CustomResource.ResourceStrings.GetString(3513026)
        Me.gcolQty.Name = CustomResource.ResourceStrings.GetString(3513036)
        Me.gcolQty.OptionsColumn.AllowEdit = False
        Me.gcolQty.OptionsColumn.AllowFocus = False
        Me.gcolQty.Visible = True
        Me.gcolQty.Width = 67
        'gcolUOM
        Me.gcolUOM.Caption = CustomResource.ResourceStrings.GetString(3513054)
        Me.gcolUOM.FieldName = CustomResource.ResourceStrings.GetString(3513064)
        Me.gcolUOM.Name = CustomResource.ResourceStrings.GetString(3513074)
        Me.gcolUOM.OptionsColumn.AllowEdit = False
        Me.gcolUOM.OptionsColumn.AllowFocus = False
        Me.gcolUOM.Visible = True
        Me.gcolUOM.Width = 66
        'gcExpiryDate
        Me.gcExpiryDate.Caption = CustomResource.ResourceStrings.GetString(3513092)
        Me.gcExpiryDate.FieldName = CustomResource.ResourceStrings.GetString(3513118)
        Me.gcExpiryDate.Name = CustomResource.ResourceStrings.GetString(3513144)
        Me.gcExpiryDate.OptionsColumn.AllowEdit = False
        Me.gcExpiryDate.OptionsColumn.AllowFocus = False
        Me.gcExpiryDate.Visible = True
        'GridBand2
        Me.GridBand2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridBand2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridBand2.Caption = CustomResource.ResourceStrings.GetString(3513172)
        Me.GridBand2.Columns.Add(Me.gcolVerifySerialNo)
        Me.GridBand2.Columns.Add(Me.gcolVerifyQty)
        Me.GridBand2.Columns.Add(Me.gcolVerifyItemCode)
        Me.GridBand2.Columns.Add(Me.gcolVerifyItemDesc)
        Me.GridBand2.Columns.Add(Me.gcolVerifyUOM)
        Me.GridBand2.Columns.Add(Me.gcolRemark)
        Me.GridBand2.MinWidth = 20
        Me.GridBand2.Name = CustomResource.ResourceStrings.GetString(3513200)
        Me.GridBand2.OptionsBand.AllowMove = False
        Me.GridBand2.OptionsBand.ShowInCustomizationForm = False
        Me.GridBand2.Width = 453
        'gcolVerifySerialNo
        Me.gcolVerifySerialNo.AppearanceCell.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gcolVerifySerialNo.AppearanceCell.Options.UseBackColor = True
        Me.gcolVerifySerialNo.Caption = CustomResource.ResourceStrings.GetString(3513222)
        Me.gcolVerifySerialNo.FieldName = CustomResource.ResourceStrings.GetString(3513244)
        Me.gcolVerifySerialNo.Name = CustomResource.ResourceStrings.GetString(3513280)
        Me.gcolVerifySerialNo.Visible = True
        Me.gcolVerifySerialNo.Width = 54
        'gcolVerifyQty
        Me.gcolVerifyQty.AppearanceCell.BackColor = System.Drawing.Color.LightPink
        Me.gcolVerifyQty.AppearanceCell.Options.UseBackColor = True
        Me.gcolVerifyQty.Caption = CustomResource.ResourceStrings.GetString(3513320)
        Me.gcolVerifyQty.FieldName = CustomResource.ResourceStrings.GetString(3513340)
        Me.gcolVerifyQty.Name = CustomResource.ResourceStrings.GetString(3513364)
        Me.gcolVerifyQty.Visible = True
        Me.gcolVerifyQty.Width = 59
        'gcolVerifyItemCode
        Me.gcolVerifyItemCode.AppearanceCell.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gcolVerifyItemCode.AppearanceCell.Options.UseBackColor = True
        Me.gcolVerifyItemCode.Caption = CustomResource.ResourceStrings.GetString(3513394)
        Me.gcolVerifyItemCode.FieldName = CustomResource.ResourceStrings.GetString(3513416)
        Me.gcolVerifyItemCode.Name = CustomResource.ResourceStrings.GetString(3513452)
        Me.gcolVerifyItemCode.Visible = True
        Me.gcolVerifyItemCode.Width = 76
        'gcolVerifyItemDesc
        Me.gcolVerifyItemDesc.Caption = CustomResource.ResourceStrings.GetString(3513492)
        Me.gcolVerifyItemDesc.FieldName = CustomResource.ResourceStrings.GetString(3513528)
        Me.gcolVerifyItemDesc.Name = CustomResource.ResourceStrings.GetString(3513564)
        Me.gcolVerifyItemDesc.OptionsColumn.AllowEdit = False
        Me.gcolVerifyItemDesc.OptionsColumn.AllowFocus = False
        Me.gcolVerifyItemDesc.Visible = True
        Me.gcolVerifyItemDesc.Width = 92
        'gcolVerifyUOM
        Me.gcolVerifyUOM.AppearanceCell.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gcolVerifyUOM.AppearanceCell.Options.UseBackColor = True
        Me.gcolVerifyUOM.Caption = CustomResource.ResourceStrings.GetString(3513604)
        Me.gcolVerifyUOM.FieldName = CustomResource.ResourceStrings.GetString(3513614)
        Me.gcolVerifyUOM.Name = CustomResource.ResourceStrings.GetString(3513638)
        Me.gcolVerifyUOM.Visible = True
        Me.gcolVerifyUOM.Width = 52
        'gcolRemark
        Me.gcolRemark.AppearanceCell.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gcolRemark.AppearanceCell.Options.UseBackColor = True
        Me.gcolRemark.Caption = CustomResource.ResourceStrings.GetString(3513668)
        Me.gcolRemark.FieldName = CustomResource.ResourceStrings.GetString(3513684)
        Me.gcolRemark.Name = CustomResource.ResourceStrings.GetString(3513700)
        Me.gcolRemark.Visible = True
        Me.gcolRemark.Width = 120
        'status_desc
        Me.status_desc.Caption = CustomResource.ResourceStrings.GetString(3513724)
        Me.status_desc.FieldName = CustomResource.ResourceStrings.GetString(3513750)
        Me.status_desc.Name = CustomResource.ResourceStrings.GetString(3513776)
        Me.status_desc.OptionsColumn.AllowEdit = False
        Me.status_desc.OptionsColumn.AllowFocus = False
        Me.status_desc.Visible = True
        'RepositoryItemImageEdit1
        Me.RepositoryItemImageEdit1.AutoHeight = False
        SerializableAppearanceObject3.Image = My.Resources.Resources.edit1
        SerializableAppearanceObject3.Options.UseImage = True
        Me.RepositoryItemImageEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(3, DevExpress.XtraEditors.Controls.ButtonPredefines), CustomResource.ResourceStrings.GetString(3513802), -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.edit1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, CustomResource.ResourceStrings.GetString(3513808), Nothing, Nothing, False), New DevExpress.XtraEditors.Controls.EditorButton(CType(5, DevExpress.XtraEditors.Controls.ButtonPredefines), CustomResource.ResourceStrings.GetString(3513814), -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, My.Resources.Resources.cancel, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, CustomResource.ResourceStrings.GetString(3513820), Nothing, Nothing, False)})
        Me.RepositoryItemImageEdit1.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemImageEdit1.Name = CustomResource.ResourceStrings.GetString(3513826)
        Me.RepositoryItemImageEdit1.Tag = CustomResource.ResourceStrings.GetString(3513878)
        'RepTextEdit
        Me.RepTextEdit.AutoHeight = False
        Me.RepTextEdit.Name = CustomResource.ResourceStrings.GetString(3513884)
        'cmdAdjust
        Me.cmdAdjust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdjust.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3513910), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdjust.Appearance.Options.UseFont = True
        Me.cmdAdjust.Location = New System.Drawing.Point(804, 640)
        Me.cmdAdjust.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdAdjust.Name = CustomResource.ResourceStrings.GetString(3513926)
        Me.cmdAdjust.Size = New System.Drawing.Size(207, 22)
        Me.cmdAdjust.StyleController = Me.lycMain
        Me.cmdAdjust.TabIndex = 42
        Me.cmdAdjust.Text = CustomResource.ResourceStrings.GetString(3513948)
        'cmdSave
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3513982), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.Location = New System.Drawing.Point(292, 640)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdSave.Name = CustomResource.ResourceStrings.GetString(3513998)
        Me.cmdSave.Size = New System.Drawing.Size(153, 22)
        Me.cmdSave.StyleController = Me.lycMain
        Me.cmdSave.TabIndex = 39
        Me.cmdSave.Text = CustomResource.ResourceStrings.GetString(3514016)
        'cmdPrintLbl
        Me.cmdPrintLbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintLbl.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3514028), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintLbl.Appearance.Options.UseFont = True
        Me.cmdPrintLbl.Location = New System.Drawing.Point(640, 640)
        Me.cmdPrintLbl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdPrintLbl.Name = CustomResource.ResourceStrings.GetString(3514044)
        Me.cmdPrintLbl.Size = New System.Drawing.Size(160, 22)
        Me.cmdPrintLbl.StyleController = Me.lycMain
        Me.cmdPrintLbl.TabIndex = 41
        Me.cmdPrintLbl.Text = CustomResource.ResourceStrings.GetString(3514070)
        'cmdPrintList
        Me.cmdPrintList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintList.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3514096), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintList.Appearance.Options.UseFont = True
        Me.cmdPrintList.Location = New System.Drawing.Point(449, 640)
        Me.cmdPrintList.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdPrintList.Name = CustomResource.ResourceStrings.GetString(3514112)
        Me.cmdPrintList.Size = New System.Drawing.Size(187, 22)
        Me.cmdPrintList.StyleController = Me.lycMain
        Me.cmdPrintList.TabIndex = 40
        Me.cmdPrintList.Text = CustomResource.ResourceStrings.GetString(3514140)
        'cmdVoid
        Me.cmdVoid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVoid.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3514164), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVoid.Appearance.Options.UseFont = True
        Me.cmdVoid.Location = New System.Drawing.Point(137, 640)
        Me.cmdVoid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdVoid.Name = CustomResource.ResourceStrings.GetString(3514180)
        Me.cmdVoid.Size = New System.Drawing.Size(151, 22)
        Me.cmdVoid.StyleController = Me.lycMain
        Me.cmdVoid.TabIndex = 38
        Me.cmdVoid.Text = CustomResource.ResourceStrings.GetString(3514198)
        'cmdClear
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3514210), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Appearance.Options.UseFont = True
        Me.cmdClear.Location = New System.Drawing.Point(5, 640)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdClear.Name = CustomResource.ResourceStrings.GetString(3514226)
        Me.cmdClear.Size = New System.Drawing.Size(128, 22)
        Me.cmdClear.StyleController = Me.lycMain
        Me.cmdClear.TabIndex = 37
        Me.cmdClear.Text = CustomResource.ResourceStrings.GetString(3514246)
        'LayoutControlGroup2
        Me.LayoutControlGroup2.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514260)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycStockTakeGrid, Me.lycClear, Me.lycVoid, Me.lycSave, Me.lycPrintList, Me.lycPrintLabel, Me.lycAdjust, Me.lycClose})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = CustomResource.ResourceStrings.GetString(3514302)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1162, 667)
        Me.LayoutControlGroup2.Text = CustomResource.ResourceStrings.GetString(3514344)
        Me.LayoutControlGroup2.TextVisible = False
        'lycStockTakeGrid
        Me.lycStockTakeGrid.Control = Me.gdStockTake
        Me.lycStockTakeGrid.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514386)
        Me.lycStockTakeGrid.Location = New System.Drawing.Point(0, 0)
        Me.lycStockTakeGrid.Name = CustomResource.ResourceStrings.GetString(3514422)
        Me.lycStockTakeGrid.Size = New System.Drawing.Size(1156, 635)
        Me.lycStockTakeGrid.Text = CustomResource.ResourceStrings.GetString(3514458)
        Me.lycStockTakeGrid.TextSize = New System.Drawing.Size(0, 0)
        Me.lycStockTakeGrid.TextToControlDistance = 0
        Me.lycStockTakeGrid.TextVisible = False
        'lycClear
        Me.lycClear.Control = Me.cmdClear
        Me.lycClear.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514494)
        Me.lycClear.Location = New System.Drawing.Point(0, 635)
        Me.lycClear.Name = CustomResource.ResourceStrings.GetString(3514536)
        Me.lycClear.Size = New System.Drawing.Size(132, 26)
        Me.lycClear.Text = CustomResource.ResourceStrings.GetString(3514556)
        Me.lycClear.TextSize = New System.Drawing.Size(0, 0)
        Me.lycClear.TextToControlDistance = 0
        Me.lycClear.TextVisible = False
        'lycVoid
        Me.lycVoid.Control = Me.cmdVoid
        Me.lycVoid.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514576)
        Me.lycVoid.Location = New System.Drawing.Point(132, 635)
        Me.lycVoid.Name = CustomResource.ResourceStrings.GetString(3514618)
        Me.lycVoid.Size = New System.Drawing.Size(155, 26)
        Me.lycVoid.Text = CustomResource.ResourceStrings.GetString(3514636)
        Me.lycVoid.TextSize = New System.Drawing.Size(0, 0)
        Me.lycVoid.TextToControlDistance = 0
        Me.lycVoid.TextVisible = False
        'lycSave
        Me.lycSave.Control = Me.cmdSave
        Me.lycSave.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514654)
        Me.lycSave.Location = New System.Drawing.Point(287, 635)
        Me.lycSave.Name = CustomResource.ResourceStrings.GetString(3514696)
        Me.lycSave.Size = New System.Drawing.Size(157, 26)
        Me.lycSave.Text = CustomResource.ResourceStrings.GetString(3514714)
        Me.lycSave.TextSize = New System.Drawing.Size(0, 0)
        Me.lycSave.TextToControlDistance = 0
        Me.lycSave.TextVisible = False
        'lycPrintList
        Me.lycPrintList.Control = Me.cmdPrintList
        Me.lycPrintList.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514732)
        Me.lycPrintList.Location = New System.Drawing.Point(444, 635)
        Me.lycPrintList.Name = CustomResource.ResourceStrings.GetString(3514774)
        Me.lycPrintList.Size = New System.Drawing.Size(191, 26)
        Me.lycPrintList.Text = CustomResource.ResourceStrings.GetString(3514802)
        Me.lycPrintList.TextSize = New System.Drawing.Size(0, 0)
        Me.lycPrintList.TextToControlDistance = 0
        Me.lycPrintList.TextVisible = False
        'lycPrintLabel
        Me.lycPrintLabel.Control = Me.cmdPrintLbl
        Me.lycPrintLabel.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514830)
        Me.lycPrintLabel.Location = New System.Drawing.Point(635, 635)
        Me.lycPrintLabel.Name = CustomResource.ResourceStrings.GetString(3514872)
        Me.lycPrintLabel.Size = New System.Drawing.Size(164, 26)
        Me.lycPrintLabel.Text = CustomResource.ResourceStrings.GetString(3514902)
        Me.lycPrintLabel.TextSize = New System.Drawing.Size(0, 0)
        Me.lycPrintLabel.TextToControlDistance = 0
        Me.lycPrintLabel.TextVisible = False
        'lycAdjust
        Me.lycAdjust.Control = Me.cmdAdjust
        Me.lycAdjust.CustomizationFormText = CustomResource.ResourceStrings.GetString(3514932)
        Me.lycAdjust.Location = New System.Drawing.Point(799, 635)
        Me.lycAdjust.Name = CustomResource.ResourceStrings.GetString(3514974)
        Me.lycAdjust.Size = New System.Drawing.Size(211, 26)
        Me.lycAdjust.Text = CustomResource.ResourceStrings.GetString(3514996)
        Me.lycAdjust.TextSize = New System.Drawing.Size(0, 0)
        Me.lycAdjust.TextToControlDistance = 0
        Me.lycAdjust.TextVisible = False
        'lycClose
        Me.lycClose.Control = Me.cmdClose
        Me.lycClose.CustomizationFormText = CustomResource.ResourceStrings.GetString(3515018)
        Me.lycClose.Location = New System.Drawing.Point(1010, 635)
        Me.lycClose.Name = CustomResource.ResourceStrings.GetString(3515060)
        Me.lycClose.Size = New System.Drawing.Size(146, 26)
        Me.lycClose.Text = CustomResource.ResourceStrings.GetString(3515080)
        Me.lycClose.TextSize = New System.Drawing.Size(0, 0)
        Me.lycClose.TextToControlDistance = 0
        Me.lycClose.TextVisible = False
        'XtraFrmStockTake
        Me.Appearance.Font = New System.Drawing.Font(CustomResource.ResourceStrings.GetString(3515100), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1362, 667)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.DockPanel1)
        Me.LookAndFeel.SkinName = CustomResource.ResourceStrings.GetString(3515118)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = CustomResource.ResourceStrings.GetString(3515144)
        Me.Text = CustomResource.ResourceStrings.GetString(3515180)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkEmpty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkNoMove.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLower.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboItemCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit2View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLctCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMedium.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRTxnNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkHigh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyRmk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.gdStockTake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStockTake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycStockTakeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycClear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycVoid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycPrintList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycPrintLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycAdjust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

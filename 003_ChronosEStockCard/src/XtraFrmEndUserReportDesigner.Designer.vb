Partial Class XtraFrmEndUserReportDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmEndUserReportDesigner))
        Me.txtReserveCol4 = New DevExpress.XtraEditors.TextEdit()
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdPrev = New DevExpress.XtraEditors.SimpleButton()
        Me.memoReserveCol15 = New DevExpress.XtraEditors.MemoEdit()
        Me.spnReserveCol14 = New DevExpress.XtraEditors.SpinEdit()
        Me.chkReserveCol9 = New DevExpress.XtraEditors.CheckEdit()
        Me.dtpReserveCol11 = New DevExpress.XtraEditors.DateEdit()
        Me.dtpReserveCol12 = New DevExpress.XtraEditors.DateEdit()
        Me.txtReserveCol8 = New DevExpress.XtraEditors.TextEdit()
        Me.spnReserveCol13 = New DevExpress.XtraEditors.SpinEdit()
        Me.txtReserveCol7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol5 = New DevExpress.XtraEditors.TextEdit()
        Me.gc = New DevExpress.XtraGrid.GridControl()
        Me.gv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Repcheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepcboTxnTask = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Repradio = New DevExpress.XtraEditors.Repository.RepositoryItemRadioGroup()
        Me.chkReserveCol10 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtReserveCol3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtReserveCol2 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdModify = New DevExpress.XtraEditors.SimpleButton()
        Me.txtReserveCol1 = New DevExpress.XtraEditors.TextEdit()
        Me.cmdCreate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lygc = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.PrintingSystem1 = New DevExpress.XtraPrinting.PrintingSystem(Me.components)
        Me.PrintableComponentLink1 = New DevExpress.XtraPrinting.PrintableComponentLink(Me.components)
        CType(Me.txtReserveCol4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.memoReserveCol15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnReserveCol14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReserveCol9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpReserveCol11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpReserveCol11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpReserveCol12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpReserveCol12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnReserveCol13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repcheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepcboTxnTask, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repradio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkReserveCol10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReserveCol1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lygc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtReserveCol4
        '
        Me.txtReserveCol4.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol4.Name = "txtReserveCol4"
        Me.txtReserveCol4.Size = New System.Drawing.Size(443, 20)
        Me.txtReserveCol4.StyleController = Me.lycMain
        Me.txtReserveCol4.TabIndex = 16
        '
        'lycMain
        '
        Me.lycMain.AllowCustomizationMenu = False
        Me.lycMain.Controls.Add(Me.cmdPrev)
        Me.lycMain.Controls.Add(Me.memoReserveCol15)
        Me.lycMain.Controls.Add(Me.spnReserveCol14)
        Me.lycMain.Controls.Add(Me.chkReserveCol9)
        Me.lycMain.Controls.Add(Me.dtpReserveCol11)
        Me.lycMain.Controls.Add(Me.dtpReserveCol12)
        Me.lycMain.Controls.Add(Me.txtReserveCol8)
        Me.lycMain.Controls.Add(Me.spnReserveCol13)
        Me.lycMain.Controls.Add(Me.txtReserveCol7)
        Me.lycMain.Controls.Add(Me.txtReserveCol6)
        Me.lycMain.Controls.Add(Me.txtReserveCol5)
        Me.lycMain.Controls.Add(Me.gc)
        Me.lycMain.Controls.Add(Me.chkReserveCol10)
        Me.lycMain.Controls.Add(Me.txtReserveCol4)
        Me.lycMain.Controls.Add(Me.txtReserveCol3)
        Me.lycMain.Controls.Add(Me.txtReserveCol2)
        Me.lycMain.Controls.Add(Me.cmdModify)
        Me.lycMain.Controls.Add(Me.txtReserveCol1)
        Me.lycMain.Controls.Add(Me.cmdCreate)
        Me.lycMain.Controls.Add(Me.cmdRemove)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem13, Me.LayoutControlItem27, Me.LayoutControlItem32, Me.LayoutControlItem33, Me.LayoutControlItem34, Me.LayoutControlItem22, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem12, Me.LayoutControlItem11, Me.LayoutControlItem5, Me.LayoutControlItem8, Me.LayoutControlItem23})
        Me.lycMain.Location = New System.Drawing.Point(0, 0)
        Me.lycMain.LookAndFeel.SkinName = "Money Twins"
        Me.lycMain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup6
        Me.lycMain.Size = New System.Drawing.Size(876, 596)
        Me.lycMain.TabIndex = 15
        '
        'cmdPrev
        '
        Me.cmdPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrev.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrev.Appearance.Options.UseFont = True
        Me.cmdPrev.Location = New System.Drawing.Point(299, 565)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(80, 24)
        Me.cmdPrev.StyleController = Me.lycMain
        Me.cmdPrev.TabIndex = 15
        Me.cmdPrev.Text = "Preview"
        '
        'memoReserveCol15
        '
        Me.memoReserveCol15.Location = New System.Drawing.Point(403, 32)
        Me.memoReserveCol15.Name = "memoReserveCol15"
        Me.memoReserveCol15.Size = New System.Drawing.Size(244, 16)
        Me.memoReserveCol15.StyleController = Me.lycMain
        Me.memoReserveCol15.TabIndex = 22
        '
        'spnReserveCol14
        '
        Me.spnReserveCol14.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spnReserveCol14.Location = New System.Drawing.Point(58, 38)
        Me.spnReserveCol14.Name = "spnReserveCol14"
        Me.spnReserveCol14.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spnReserveCol14.Size = New System.Drawing.Size(334, 20)
        Me.spnReserveCol14.StyleController = Me.lycMain
        Me.spnReserveCol14.TabIndex = 21
        '
        'chkReserveCol9
        '
        Me.chkReserveCol9.Location = New System.Drawing.Point(5, 5)
        Me.chkReserveCol9.Name = "chkReserveCol9"
        Me.chkReserveCol9.Properties.Caption = "Has Shelf Life"
        Me.chkReserveCol9.Size = New System.Drawing.Size(328, 18)
        Me.chkReserveCol9.StyleController = Me.lycMain
        Me.chkReserveCol9.TabIndex = 17
        '
        'dtpReserveCol11
        '
        Me.dtpReserveCol11.EditValue = Nothing
        Me.dtpReserveCol11.Location = New System.Drawing.Point(67, 38)
        Me.dtpReserveCol11.Name = "dtpReserveCol11"
        Me.dtpReserveCol11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpReserveCol11.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpReserveCol11.Size = New System.Drawing.Size(134, 20)
        Me.dtpReserveCol11.StyleController = Me.lycMain
        Me.dtpReserveCol11.TabIndex = 15
        '
        'dtpReserveCol12
        '
        Me.dtpReserveCol12.EditValue = Nothing
        Me.dtpReserveCol12.Location = New System.Drawing.Point(67, 38)
        Me.dtpReserveCol12.Name = "dtpReserveCol12"
        Me.dtpReserveCol12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpReserveCol12.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpReserveCol12.Size = New System.Drawing.Size(325, 20)
        Me.dtpReserveCol12.StyleController = Me.lycMain
        Me.dtpReserveCol12.TabIndex = 14
        '
        'txtReserveCol8
        '
        Me.txtReserveCol8.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol8.Name = "txtReserveCol8"
        Me.txtReserveCol8.Size = New System.Drawing.Size(443, 20)
        Me.txtReserveCol8.StyleController = Me.lycMain
        Me.txtReserveCol8.TabIndex = 20
        '
        'spnReserveCol13
        '
        Me.spnReserveCol13.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.spnReserveCol13.Location = New System.Drawing.Point(58, 38)
        Me.spnReserveCol13.Name = "spnReserveCol13"
        Me.spnReserveCol13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.spnReserveCol13.Size = New System.Drawing.Size(143, 20)
        Me.spnReserveCol13.StyleController = Me.lycMain
        Me.spnReserveCol13.TabIndex = 20
        '
        'txtReserveCol7
        '
        Me.txtReserveCol7.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol7.Name = "txtReserveCol7"
        Me.txtReserveCol7.Size = New System.Drawing.Size(303, 20)
        Me.txtReserveCol7.StyleController = Me.lycMain
        Me.txtReserveCol7.TabIndex = 19
        '
        'txtReserveCol6
        '
        Me.txtReserveCol6.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol6.Name = "txtReserveCol6"
        Me.txtReserveCol6.Size = New System.Drawing.Size(71, 20)
        Me.txtReserveCol6.StyleController = Me.lycMain
        Me.txtReserveCol6.TabIndex = 18
        '
        'txtReserveCol5
        '
        Me.txtReserveCol5.EditValue = ""
        Me.txtReserveCol5.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol5.Name = "txtReserveCol5"
        Me.txtReserveCol5.Size = New System.Drawing.Size(187, 20)
        Me.txtReserveCol5.StyleController = Me.lycMain
        Me.txtReserveCol5.TabIndex = 17
        '
        'gc
        '
        Me.gc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gc.EmbeddedNavigator.Appearance.BackColor = System.Drawing.Color.Lavender
        Me.gc.EmbeddedNavigator.Appearance.BackColor2 = System.Drawing.Color.GhostWhite
        Me.gc.EmbeddedNavigator.Appearance.Options.UseBackColor = True
        Me.gc.EmbeddedNavigator.Name = ""
        GridLevelNode1.RelationName = "return"
        Me.gc.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gc.Location = New System.Drawing.Point(8, 8)
        Me.gc.LookAndFeel.SkinName = "Money Twins"
        Me.gc.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gc.MainView = Me.gv
        Me.gc.Name = "gc"
        Me.gc.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repcheck, Me.RepcboTxnTask, Me.Repradio})
        Me.gc.Size = New System.Drawing.Size(861, 546)
        Me.gc.TabIndex = 15
        Me.gc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gv})
        '
        'gv
        '
        Me.gv.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gv.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gv.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gv.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gv.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gv.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gv.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gv.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gv.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gv.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gv.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gv.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gv.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.gv.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.gv.Appearance.Empty.Options.UseBackColor = True
        Me.gv.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.EvenRow.Options.UseBackColor = True
        Me.gv.Appearance.EvenRow.Options.UseForeColor = True
        Me.gv.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gv.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gv.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gv.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gv.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gv.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gv.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gv.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gv.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gv.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gv.Appearance.FixedLine.Options.UseBackColor = True
        Me.gv.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gv.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gv.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gv.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gv.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gv.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gv.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gv.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gv.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gv.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gv.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gv.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gv.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gv.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gv.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.GroupButton.Options.UseBackColor = True
        Me.gv.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gv.Appearance.GroupButton.Options.UseForeColor = True
        Me.gv.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gv.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gv.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gv.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gv.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gv.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.gv.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gv.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.gv.Appearance.GroupPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gv.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.gv.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gv.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gv.Appearance.GroupPanel.Options.UseFont = True
        Me.gv.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gv.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gv.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gv.Appearance.GroupRow.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gv.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.GroupRow.Options.UseBackColor = True
        Me.gv.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gv.Appearance.GroupRow.Options.UseFont = True
        Me.gv.Appearance.GroupRow.Options.UseForeColor = True
        Me.gv.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gv.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gv.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gv.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gv.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gv.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gv.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gv.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gv.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gv.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gv.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gv.Appearance.HorzLine.Options.UseBackColor = True
        Me.gv.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gv.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.OddRow.Options.UseBackColor = True
        Me.gv.Appearance.OddRow.Options.UseForeColor = True
        Me.gv.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gv.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gv.Appearance.Preview.Options.UseBackColor = True
        Me.gv.Appearance.Preview.Options.UseForeColor = True
        Me.gv.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gv.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gv.Appearance.Row.Options.UseBackColor = True
        Me.gv.Appearance.Row.Options.UseForeColor = True
        Me.gv.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gv.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gv.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gv.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gv.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gv.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gv.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gv.Appearance.VertLine.Options.UseBackColor = True
        Me.gv.CustomizationFormBounds = New System.Drawing.Rectangle(806, 468, 208, 170)
        Me.gv.GridControl = Me.gc
        Me.gv.GroupPanelText = "Drag a column header here to group by that column. Then drag the whole group to t" & _
    "he body of the successive group row to create a successive sub-group."
        Me.gv.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        Me.gv.Name = "gv"
        Me.gv.OptionsLayout.Columns.AddNewColumns = False
        Me.gv.OptionsLayout.Columns.StoreAllOptions = True
        Me.gv.OptionsLayout.Columns.StoreAppearance = True
        Me.gv.OptionsPrint.AutoWidth = False
        Me.gv.OptionsPrint.EnableAppearanceEvenRow = True
        Me.gv.OptionsView.ColumnAutoWidth = False
        Me.gv.OptionsView.EnableAppearanceEvenRow = True
        Me.gv.PaintStyleName = "WindowsXP"
        Me.gv.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        '
        'Repcheck
        '
        Me.Repcheck.Name = "Repcheck"
        Me.Repcheck.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'RepcboTxnTask
        '
        Me.RepcboTxnTask.AutoHeight = False
        Me.RepcboTxnTask.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepcboTxnTask.Name = "RepcboTxnTask"
        Me.RepcboTxnTask.NullText = ""
        Me.RepcboTxnTask.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.RepcboTxnTask.ValidateOnEnterKey = True
        Me.RepcboTxnTask.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsPrint.AutoWidth = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ColumnAutoWidth = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        Me.RepositoryItemGridLookUpEdit1View.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Auto
        '
        'Repradio
        '
        Me.Repradio.Name = "Repradio"
        '
        'chkReserveCol10
        '
        Me.chkReserveCol10.Location = New System.Drawing.Point(5, 5)
        Me.chkReserveCol10.Name = "chkReserveCol10"
        Me.chkReserveCol10.Properties.Caption = "Is Calculated 1.)  Beginning Balance 2.)  (-) Transit out 3.)  (+) Transit In 4.)" & _
    "  (+) Return 5.)  (-) Issuance 6.) Ending Balance"
        Me.chkReserveCol10.Size = New System.Drawing.Size(386, 18)
        Me.chkReserveCol10.StyleController = Me.lycMain
        Me.chkReserveCol10.TabIndex = 18
        '
        'txtReserveCol3
        '
        Me.txtReserveCol3.Location = New System.Drawing.Point(431, 7)
        Me.txtReserveCol3.Name = "txtReserveCol3"
        Me.txtReserveCol3.Size = New System.Drawing.Size(74, 20)
        Me.txtReserveCol3.StyleController = Me.lycMain
        Me.txtReserveCol3.TabIndex = 15
        '
        'txtReserveCol2
        '
        Me.txtReserveCol2.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol2.Name = "txtReserveCol2"
        Me.txtReserveCol2.Size = New System.Drawing.Size(274, 20)
        Me.txtReserveCol2.StyleController = Me.lycMain
        Me.txtReserveCol2.TabIndex = 14
        '
        'cmdModify
        '
        Me.cmdModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModify.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModify.Appearance.Options.UseFont = True
        Me.cmdModify.Location = New System.Drawing.Point(99, 565)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.Size = New System.Drawing.Size(89, 24)
        Me.cmdModify.StyleController = Me.lycMain
        Me.cmdModify.TabIndex = 7
        Me.cmdModify.Text = "Modify"
        '
        'txtReserveCol1
        '
        Me.txtReserveCol1.Location = New System.Drawing.Point(62, 7)
        Me.txtReserveCol1.Name = "txtReserveCol1"
        Me.txtReserveCol1.Size = New System.Drawing.Size(104, 20)
        Me.txtReserveCol1.StyleController = Me.lycMain
        Me.txtReserveCol1.TabIndex = 13
        '
        'cmdCreate
        '
        Me.cmdCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCreate.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCreate.Appearance.Options.UseFont = True
        Me.cmdCreate.Location = New System.Drawing.Point(8, 565)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(80, 24)
        Me.cmdCreate.StyleController = Me.lycMain
        Me.cmdCreate.TabIndex = 6
        Me.cmdCreate.Text = "Create"
        '
        'cmdRemove
        '
        Me.cmdRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemove.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.Appearance.Options.UseFont = True
        Me.cmdRemove.Location = New System.Drawing.Point(199, 565)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(89, 24)
        Me.cmdRemove.StyleController = Me.lycMain
        Me.cmdRemove.TabIndex = 8
        Me.cmdRemove.Text = "Delete"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(780, 565)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.StyleController = Me.lycMain
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "Close"
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.dtpReserveCol11
        Me.LayoutControlItem15.CustomizationFormText = "Period Started Month/Year"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(205, 31)
        Me.LayoutControlItem15.Text = "Begin Date: "
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(55, 20)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.dtpReserveCol12
        Me.LayoutControlItem13.CustomizationFormText = "Period Ended Month/Year"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(396, 31)
        Me.LayoutControlItem13.Text = "End Date: "
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(55, 20)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.chkReserveCol10
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(396, 30)
        Me.LayoutControlItem27.Text = "LayoutControlItem27"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.spnReserveCol13
        Me.LayoutControlItem32.CustomizationFormText = "Reorder Quantity | LayoutControlItem32"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(205, 31)
        Me.LayoutControlItem32.Text = "Quantity: "
        Me.LayoutControlItem32.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem32.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(48, 20)
        Me.LayoutControlItem32.TextToControlDistance = 3
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.spnReserveCol14
        Me.LayoutControlItem33.CustomizationFormText = "Reorder Quantity | LayoutControlItem33"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem33.MinSize = New System.Drawing.Size(171, 31)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(396, 31)
        Me.LayoutControlItem33.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem33.Text = "Reorder Quantity: "
        Me.LayoutControlItem33.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem33.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(48, 20)
        Me.LayoutControlItem33.TextToControlDistance = 3
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.memoReserveCol15
        Me.LayoutControlItem34.CustomizationFormText = "Remarks:"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(396, 0)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(255, 52)
        Me.LayoutControlItem34.Text = "Remarks: "
        Me.LayoutControlItem34.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem34.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(38, 20)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.chkReserveCol9
        Me.LayoutControlItem22.CustomizationFormText = "LayoutControlItem22"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(338, 30)
        Me.LayoutControlItem22.Text = "LayoutControlItem22"
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextToControlDistance = 0
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtReserveCol1
        Me.LayoutControlItem6.CustomizationFormText = "Product Code:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(170, 31)
        Me.LayoutControlItem6.Text = "Code: "
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtReserveCol2
        Me.LayoutControlItem7.CustomizationFormText = "Product Name: "
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(340, 31)
        Me.LayoutControlItem7.Text = "Name: "
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtReserveCol4
        Me.LayoutControlItem9.CustomizationFormText = "Description: "
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(509, 31)
        Me.LayoutControlItem9.Text = "Description: "
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtReserveCol6
        Me.LayoutControlItem12.CustomizationFormText = "Units Ratio [Sales] :"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(137, 31)
        Me.LayoutControlItem12.Text = "Unit [Sales]: "
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtReserveCol5
        Me.LayoutControlItem11.CustomizationFormText = "Unit Classification [Sales]:"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(253, 31)
        Me.LayoutControlItem11.Text = "Classification: "
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txtReserveCol7
        Me.LayoutControlItem5.CustomizationFormText = "Unit Code: "
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(369, 31)
        Me.LayoutControlItem5.Text = "Code: "
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtReserveCol3
        Me.LayoutControlItem8.CustomizationFormText = "UOM: "
        Me.LayoutControlItem8.Location = New System.Drawing.Point(369, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(140, 31)
        Me.LayoutControlItem8.Text = "Unit: "
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtReserveCol8
        Me.LayoutControlItem23.CustomizationFormText = "Drug Class: "
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(509, 31)
        Me.LayoutControlItem23.Text = "Specs: "
        Me.LayoutControlItem23.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.UseParentOptions
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "Root"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.lygc, Me.EmptySpaceItem1, Me.LayoutControlItem14, Me.LayoutControlItem17, Me.LayoutControlItem2, Me.LayoutControlItem16})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(876, 596)
        Me.LayoutControlGroup6.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Text = "Root"
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.cmdClose
        Me.LayoutControlItem19.CustomizationFormText = "Close"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(772, 557)
        Me.LayoutControlItem19.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem19.MinSize = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'lygc
        '
        Me.lygc.CustomizationFormText = "SubRoot"
        Me.lygc.GroupBordersVisible = False
        Me.lygc.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem21})
        Me.lygc.Location = New System.Drawing.Point(0, 0)
        Me.lygc.Name = "lygc"
        Me.lygc.Size = New System.Drawing.Size(872, 557)
        Me.lygc.Text = "lycRoot"
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.gc
        Me.LayoutControlItem21.CustomizationFormText = "chronosGridControl"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(872, 557)
        Me.LayoutControlItem21.Text = "chronosGridControl"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(382, 557)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(390, 35)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cmdCreate
        Me.LayoutControlItem14.CustomizationFormText = "Create"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 557)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cmdRemove
        Me.LayoutControlItem17.CustomizationFormText = "Delete"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(191, 557)
        Me.LayoutControlItem17.MaxSize = New System.Drawing.Size(150, 35)
        Me.LayoutControlItem17.MinSize = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdPrev
        Me.LayoutControlItem2.CustomizationFormText = "Print"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(291, 557)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 35)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cmdModify
        Me.LayoutControlItem16.CustomizationFormText = "Update"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(91, 557)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(140, 35)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(91, 35)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Money Twins"
        '
        'PrintingSystem1
        '
        Me.PrintingSystem1.Links.AddRange(New Object() {Me.PrintableComponentLink1})
        '
        'PrintableComponentLink1
        '
        Me.PrintableComponentLink1.Component = Me.gc
        Me.PrintableComponentLink1.CustomPaperSize = New System.Drawing.Size(0, 0)
        Me.PrintableComponentLink1.ImageStream = CType(resources.GetObject("PrintableComponentLink1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.PrintableComponentLink1.PrintingSystem = Me.PrintingSystem1
        Me.PrintableComponentLink1.VerticalContentSplitting = DevExpress.XtraPrinting.VerticalContentSplitting.Smart
        '
        'XtraFrmEndUserReportDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 596)
        Me.Controls.Add(Me.lycMain)
        Me.Name = "XtraFrmEndUserReportDesigner"
        Me.Text = "Custom Report"
        CType(Me.txtReserveCol4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.memoReserveCol15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnReserveCol14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReserveCol9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpReserveCol11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpReserveCol11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpReserveCol12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpReserveCol12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnReserveCol13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repcheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepcboTxnTask, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repradio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkReserveCol10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReserveCol1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lygc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintingSystem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

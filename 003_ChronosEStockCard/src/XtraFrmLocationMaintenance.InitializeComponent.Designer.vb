Partial Class XtraFrmLocationMaintenance
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PLine1 = New Chronos.CPM.Controls.PLine
        Me.GrpCtrlDrawFunction = New DevExpress.XtraEditors.GroupControl
        Me.cmdZoomMinus = New DevExpress.XtraEditors.SimpleButton
        Me.cmdZoomplus = New DevExpress.XtraEditors.SimpleButton
        Me.GrpCtrlLocationList = New DevExpress.XtraEditors.GroupControl
        Me.GridCtrlLocation = New DevExpress.XtraGrid.GridControl
        Me.GridViewLocation = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepColor = New DevExpress.XtraEditors.Repository.RepositoryItemColorEdit
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlLocation = New DevExpress.XtraLayout.LayoutControl
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl
        Me.LocationMap = New Chronos.EStockCard.XtraUserCtrlLocationMap
        Me.lblText = New DevExpress.XtraEditors.LabelControl
        Me.cmdRenameSelectedTab = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAddTab = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRemoveLoc = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRemoveTab = New DevExpress.XtraEditors.SimpleButton
        Me.PTextBox1 = New Chronos.CPM.Controls.PTextBox
        Me.cmdRemoveFixedItem = New DevExpress.XtraEditors.SimpleButton
        Me.cmdFixedItem = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintBarCode = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.TabbedControlGroupDrawingTools = New DevExpress.XtraLayout.TabbedControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycItemlblText = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.GrpCtrlDrawFunction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlDrawFunction.SuspendLayout()
        CType(Me.GrpCtrlLocationList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlLocationList.SuspendLayout()
        CType(Me.GridCtrlLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlLocation.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroupDrawingTools, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemlblText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PLine1
        '
        Me.PLine1.ArrowPointToRight = True
        Me.PLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PLine1.Location = New System.Drawing.Point(16, 116)
        Me.PLine1.mode = Chronos.CPM.Controls.PLine.Operation_Mode.Parallel
        Me.PLine1.Name = "PLine1"
        Me.PLine1.Origin = New System.Drawing.Point(12, 16)
        Me.PLine1.ShowArrowAnchor = True
        Me.PLine1.Size = New System.Drawing.Size(116, 31)
        Me.PLine1.TabIndex = 1
        '
        'GrpCtrlDrawFunction
        '
        Me.GrpCtrlDrawFunction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrpCtrlDrawFunction.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.GrpCtrlDrawFunction.Appearance.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GrpCtrlDrawFunction.Appearance.BorderColor = System.Drawing.Color.AliceBlue
        Me.GrpCtrlDrawFunction.Appearance.Options.UseBackColor = True
        Me.GrpCtrlDrawFunction.Appearance.Options.UseBorderColor = True
        Me.GrpCtrlDrawFunction.Controls.Add(Me.cmdZoomMinus)
        Me.GrpCtrlDrawFunction.Controls.Add(Me.cmdZoomplus)
        Me.GrpCtrlDrawFunction.Location = New System.Drawing.Point(15, 36)
        Me.GrpCtrlDrawFunction.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GrpCtrlDrawFunction.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlDrawFunction.Name = "GrpCtrlDrawFunction"
        Me.GrpCtrlDrawFunction.Size = New System.Drawing.Size(120, 221)
        Me.GrpCtrlDrawFunction.TabIndex = 1
        Me.GrpCtrlDrawFunction.Text = "Drawing Function"
        '
        'cmdZoomMinus
        '
        Me.cmdZoomMinus.Location = New System.Drawing.Point(7, 54)
        Me.cmdZoomMinus.LookAndFeel.SkinName = "The Asphalt World"
        Me.cmdZoomMinus.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdZoomMinus.Name = "cmdZoomMinus"
        Me.cmdZoomMinus.Size = New System.Drawing.Size(108, 22)
        Me.cmdZoomMinus.TabIndex = 3
        Me.cmdZoomMinus.Text = "Zoom -"
        '
        'cmdZoomplus
        '
        Me.cmdZoomplus.Location = New System.Drawing.Point(5, 26)
        Me.cmdZoomplus.LookAndFeel.SkinName = "The Asphalt World"
        Me.cmdZoomplus.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdZoomplus.Name = "cmdZoomplus"
        Me.cmdZoomplus.Size = New System.Drawing.Size(108, 22)
        Me.cmdZoomplus.TabIndex = 2
        Me.cmdZoomplus.Text = "Zoom +"
        '
        'GrpCtrlLocationList
        '
        Me.GrpCtrlLocationList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpCtrlLocationList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GrpCtrlLocationList.Controls.Add(Me.GridCtrlLocation)
        Me.GrpCtrlLocationList.Location = New System.Drawing.Point(7, 373)
        Me.GrpCtrlLocationList.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GrpCtrlLocationList.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlLocationList.Name = "GrpCtrlLocationList"
        Me.GrpCtrlLocationList.Size = New System.Drawing.Size(979, 184)
        Me.GrpCtrlLocationList.TabIndex = 3
        Me.GrpCtrlLocationList.Text = "Location List"
        '
        'GridCtrlLocation
        '
        Me.GridCtrlLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlLocation.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlLocation.MainView = Me.GridViewLocation
        Me.GridCtrlLocation.Name = "GridCtrlLocation"
        Me.GridCtrlLocation.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepColor})
        Me.GridCtrlLocation.Size = New System.Drawing.Size(979, 184)
        Me.GridCtrlLocation.TabIndex = 0
        Me.GridCtrlLocation.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLocation})
        '
        'GridViewLocation
        '
        Me.GridViewLocation.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewLocation.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewLocation.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocation.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewLocation.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewLocation.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewLocation.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewLocation.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewLocation.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewLocation.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewLocation.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewLocation.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewLocation.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewLocation.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewLocation.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewLocation.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewLocation.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewLocation.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLocation.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewLocation.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewLocation.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewLocation.Appearance.Row.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.Row.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewLocation.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewLocation.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewLocation.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewLocation.GridControl = Me.GridCtrlLocation
        Me.GridViewLocation.GroupPanelText = "Store Location"
        Me.GridViewLocation.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewLocation.Name = "GridViewLocation"
        Me.GridViewLocation.OptionsSelection.MultiSelect = True
        Me.GridViewLocation.OptionsView.ColumnAutoWidth = False
        Me.GridViewLocation.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewLocation.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewLocation.OptionsView.ShowAutoFilterRow = True
        Me.GridViewLocation.OptionsView.ShowFooter = True
        Me.GridViewLocation.PaintStyleName = "Default"
        Me.GridViewLocation.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'RepColor
        '
        Me.RepColor.AutoHeight = False
        Me.RepColor.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepColor.Name = "RepColor"
        Me.RepColor.StoreColorAsInteger = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(909, 568)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(77, 22)
        Me.cmdClose.StyleController = Me.LayoutControlLocation
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "Close"
        '
        'LayoutControlLocation
        '
        Me.LayoutControlLocation.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlLocation.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlLocation.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlLocation.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlLocation.Controls.Add(Me.XtraScrollableControl1)
        Me.LayoutControlLocation.Controls.Add(Me.lblText)
        Me.LayoutControlLocation.Controls.Add(Me.cmdRenameSelectedTab)
        Me.LayoutControlLocation.Controls.Add(Me.cmdAddTab)
        Me.LayoutControlLocation.Controls.Add(Me.cmdRemoveLoc)
        Me.LayoutControlLocation.Controls.Add(Me.cmdRemoveTab)
        Me.LayoutControlLocation.Controls.Add(Me.PTextBox1)
        Me.LayoutControlLocation.Controls.Add(Me.cmdRemoveFixedItem)
        Me.LayoutControlLocation.Controls.Add(Me.cmdFixedItem)
        Me.LayoutControlLocation.Controls.Add(Me.PLine1)
        Me.LayoutControlLocation.Controls.Add(Me.cmdClose)
        Me.LayoutControlLocation.Controls.Add(Me.cmdSave)
        Me.LayoutControlLocation.Controls.Add(Me.cmdPrint)
        Me.LayoutControlLocation.Controls.Add(Me.cmdPrintBarCode)
        Me.LayoutControlLocation.Controls.Add(Me.GrpCtrlLocationList)
        Me.LayoutControlLocation.Controls.Add(Me.GrpCtrlDrawFunction)
        Me.LayoutControlLocation.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlLocation.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlLocation.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlLocation.LookAndFeel.SkinName = "The Asphalt World"
        Me.LayoutControlLocation.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlLocation.Name = "LayoutControlLocation"
        Me.LayoutControlLocation.Root = Me.LayoutControlGroup1
        Me.LayoutControlLocation.Size = New System.Drawing.Size(992, 596)
        Me.LayoutControlLocation.TabIndex = 8
        Me.LayoutControlLocation.Text = "layoutControl2"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.LocationMap)
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(143, 38)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(831, 250)
        Me.XtraScrollableControl1.TabIndex = 19
        '
        'LocationMap
        '
        Me.LocationMap.DrawingIDCollection = Nothing
        Me.LocationMap.DrawRectangleArray = Nothing
        Me.LocationMap.Location = New System.Drawing.Point(3, 0)
        Me.LocationMap.Name = "LocationMap"
        Me.LocationMap.Size = New System.Drawing.Size(829, 255)
        Me.LocationMap.TabIndex = 13
        '
        'lblText
        '
        Me.lblText.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblText.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblText.Appearance.Options.UseFont = True
        Me.lblText.Appearance.Options.UseForeColor = True
        Me.lblText.Location = New System.Drawing.Point(16, 299)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(365, 13)
        Me.lblText.StyleController = Me.LayoutControlLocation
        Me.lblText.TabIndex = 18
        Me.lblText.Text = "Hint :  Press the Ctrl key and Drag the Group, will drag all the object to that fo" & _
            "rmed under same bind group"
        '
        'cmdRenameSelectedTab
        '
        Me.cmdRenameSelectedTab.Location = New System.Drawing.Point(16, 224)
        Me.cmdRenameSelectedTab.Name = "cmdRenameSelectedTab"
        Me.cmdRenameSelectedTab.Size = New System.Drawing.Size(116, 22)
        Me.cmdRenameSelectedTab.StyleController = Me.LayoutControlLocation
        Me.cmdRenameSelectedTab.TabIndex = 17
        Me.cmdRenameSelectedTab.Text = "Rename Selected Tab"
        '
        'cmdAddTab
        '
        Me.cmdAddTab.Location = New System.Drawing.Point(16, 158)
        Me.cmdAddTab.Name = "cmdAddTab"
        Me.cmdAddTab.Size = New System.Drawing.Size(116, 22)
        Me.cmdAddTab.StyleController = Me.LayoutControlLocation
        Me.cmdAddTab.TabIndex = 14
        Me.cmdAddTab.Text = "Add New Tab"
        '
        'cmdRemoveLoc
        '
        Me.cmdRemoveLoc.Location = New System.Drawing.Point(273, 568)
        Me.cmdRemoveLoc.Name = "cmdRemoveLoc"
        Me.cmdRemoveLoc.Size = New System.Drawing.Size(110, 22)
        Me.cmdRemoveLoc.StyleController = Me.LayoutControlLocation
        Me.cmdRemoveLoc.TabIndex = 12
        Me.cmdRemoveLoc.Text = "Remove Location"
        '
        'cmdRemoveTab
        '
        Me.cmdRemoveTab.Location = New System.Drawing.Point(16, 191)
        Me.cmdRemoveTab.Name = "cmdRemoveTab"
        Me.cmdRemoveTab.Size = New System.Drawing.Size(116, 22)
        Me.cmdRemoveTab.StyleController = Me.LayoutControlLocation
        Me.cmdRemoveTab.TabIndex = 16
        Me.cmdRemoveTab.Text = "Remove Selected Tab"
        '
        'PTextBox1
        '
        Me.PTextBox1.BackColor = System.Drawing.SystemColors.Desktop
        Me.PTextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PTextBox1.Location = New System.Drawing.Point(16, 56)
        Me.PTextBox1.mode = Chronos.CPM.Controls.PTextBox.Operation_Mode.Standard
        Me.PTextBox1.MultiLine = True
        Me.PTextBox1.Name = "PTextBox1"
        Me.PTextBox1.Size = New System.Drawing.Size(116, 31)
        Me.PTextBox1.TabIndex = 11
        Me.PTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdRemoveFixedItem
        '
        Me.cmdRemoveFixedItem.Location = New System.Drawing.Point(394, 568)
        Me.cmdRemoveFixedItem.Name = "cmdRemoveFixedItem"
        Me.cmdRemoveFixedItem.Size = New System.Drawing.Size(106, 22)
        Me.cmdRemoveFixedItem.StyleController = Me.LayoutControlLocation
        Me.cmdRemoveFixedItem.TabIndex = 10
        Me.cmdRemoveFixedItem.Text = "Remove Fixed Item"
        '
        'cmdFixedItem
        '
        Me.cmdFixedItem.Location = New System.Drawing.Point(511, 568)
        Me.cmdFixedItem.Name = "cmdFixedItem"
        Me.cmdFixedItem.Size = New System.Drawing.Size(88, 22)
        Me.cmdFixedItem.StyleController = Me.LayoutControlLocation
        Me.cmdFixedItem.TabIndex = 8
        Me.cmdFixedItem.Text = "Fixed Item"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(818, 568)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 22)
        Me.cmdSave.StyleController = Me.LayoutControlLocation
        Me.cmdSave.TabIndex = 5
        Me.cmdSave.Text = "Save"
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Location = New System.Drawing.Point(713, 568)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(94, 22)
        Me.cmdPrint.StyleController = Me.LayoutControlLocation
        Me.cmdPrint.TabIndex = 6
        Me.cmdPrint.Text = "Print Friendly"
        '
        'cmdPrintBarCode
        '
        Me.cmdPrintBarCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintBarCode.Location = New System.Drawing.Point(610, 568)
        Me.cmdPrintBarCode.Name = "cmdPrintBarCode"
        Me.cmdPrintBarCode.Size = New System.Drawing.Size(92, 22)
        Me.cmdPrintBarCode.StyleController = Me.LayoutControlLocation
        Me.cmdPrintBarCode.TabIndex = 7
        Me.cmdPrintBarCode.Text = "Print Barcode"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(131, 232)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GrpCtrlDrawFunction
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(131, 232)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem1, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.TabbedControlGroupDrawingTools, Me.SplitterItem1, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.LayoutControlItem11})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(992, 596)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 561)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(266, 33)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.GrpCtrlLocationList
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 366)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(990, 195)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdPrintBarCode
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(603, 561)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(103, 33)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdPrint
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(706, 561)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(105, 33)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdSave
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(811, 561)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(91, 33)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdClose
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(902, 561)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(88, 33)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'TabbedControlGroupDrawingTools
        '
        Me.TabbedControlGroupDrawingTools.CustomizationFormText = "TabbedControlGroupDrawingTools"
        Me.TabbedControlGroupDrawingTools.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroupDrawingTools.Name = "TabbedControlGroupDrawingTools"
        Me.TabbedControlGroupDrawingTools.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroupDrawingTools.SelectedTabPageIndex = 0
        Me.TabbedControlGroupDrawingTools.Size = New System.Drawing.Size(990, 360)
        Me.TabbedControlGroupDrawingTools.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroupDrawingTools.Text = "Drawing Tools"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.EmptySpaceItem2, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.EmptySpaceItem3, Me.lycItemlblText, Me.LayoutControlItem14})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(969, 317)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.PLine1
        Me.LayoutControlItem2.CustomizationFormText = "Line "
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 60)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(111, 56)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(127, 60)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Line :"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(52, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 219)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(127, 42)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.PTextBox1
        Me.LayoutControlItem1.CustomizationFormText = "Text : "
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(127, 60)
        Me.LayoutControlItem1.Text = "Text :"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(52, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdAddTab
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(127, 33)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cmdRemoveTab
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 153)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(127, 33)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cmdRenameSelectedTab
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 186)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(127, 33)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmptySpaceItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.EmptySpaceItem3.AppearanceItemCaption.Options.UseFont = True
        Me.EmptySpaceItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 285)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(969, 32)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(52, 0)
        Me.EmptySpaceItem3.TextVisible = True
        '
        'lycItemlblText
        '
        Me.lycItemlblText.Control = Me.lblText
        Me.lycItemlblText.CustomizationFormText = "lycItemlblText"
        Me.lycItemlblText.Location = New System.Drawing.Point(0, 261)
        Me.lycItemlblText.Name = "lycItemlblText"
        Me.lycItemlblText.Size = New System.Drawing.Size(969, 24)
        Me.lycItemlblText.Text = "lycItemlblText"
        Me.lycItemlblText.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycItemlblText.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemlblText.TextToControlDistance = 0
        Me.lycItemlblText.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.XtraScrollableControl1
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(127, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(842, 261)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 360)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(990, 6)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdFixedItem
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(504, 561)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(99, 33)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cmdRemoveFixedItem
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(387, 561)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(117, 33)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdRemoveLoc
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(266, 561)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(121, 33)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "The Asphalt World"
        '
        'XtraFrmLocationMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 596)
        Me.Controls.Add(Me.LayoutControlLocation)
        Me.LookAndFeel.SkinName = "The Asphalt World"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmLocationMaintenance"
        Me.Text = "Location Maintenance Setup"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.GrpCtrlDrawFunction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlDrawFunction.ResumeLayout(False)
        CType(Me.GrpCtrlLocationList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlLocationList.ResumeLayout(False)
        CType(Me.GridCtrlLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlLocation.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroupDrawingTools, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemlblText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class XtraFrmStorageAddInfoSetupScreen
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmStorageAddInfoSetupScreen))
        Me.layoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.lblNotes = New DevExpress.XtraEditors.LabelControl()
        Me.cmdDown = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdUp = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddField = New DevExpress.XtraEditors.SimpleButton()
        Me.GridCtrlSelected = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSelectedField = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.GridCtrlAll = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAvailableField = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemoveField = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.emptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.layoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SelectedListLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AlllistLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MoveLeftButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MoveNextButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.layoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.GridCtrlSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSelectedField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridCtrlAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAvailableField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectedListLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlllistLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoveLeftButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoveNextButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'layoutControlItem7
        '
        Me.layoutControlItem7.Control = Me.sbCustomization
        Me.layoutControlItem7.CustomizationFormText = "layoutControlItem7"
        Me.layoutControlItem7.Location = New System.Drawing.Point(0, 536)
        Me.layoutControlItem7.MaxSize = New System.Drawing.Size(0, 35)
        Me.layoutControlItem7.MinSize = New System.Drawing.Size(39, 35)
        Me.layoutControlItem7.Name = "layoutControlItem7"
        Me.layoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.layoutControlItem7.Size = New System.Drawing.Size(53, 35)
        Me.layoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutControlItem7.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutControlItem7.Text = "layoutControlItem7"
        Me.layoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem7.TextToControlDistance = 0
        Me.layoutControlItem7.TextVisible = False
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(6, 542)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(42, 24)
        Me.sbCustomization.StyleController = Me.LayoutControl2
        Me.sbCustomization.TabIndex = 9
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Layout Customization"
        Me.sbCustomization.ToolTipTitle = "Customization Form"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.lblNotes)
        Me.LayoutControl2.Controls.Add(Me.cmdDown)
        Me.LayoutControl2.Controls.Add(Me.cmdUp)
        Me.LayoutControl2.Controls.Add(Me.cmdAddField)
        Me.LayoutControl2.Controls.Add(Me.GridCtrlSelected)
        Me.LayoutControl2.Controls.Add(Me.sbCustomization)
        Me.LayoutControl2.Controls.Add(Me.cmdCancel)
        Me.LayoutControl2.Controls.Add(Me.GridCtrlAll)
        Me.LayoutControl2.Controls.Add(Me.cmdAccept)
        Me.LayoutControl2.Controls.Add(Me.cmdRemoveField)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.LookAndFeel.SkinName = "Blue"
        Me.LayoutControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.AllowItemSkinning = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(892, 571)
        Me.LayoutControl2.TabIndex = 5
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'lblNotes
        '
        Me.lblNotes.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblNotes.Appearance.Options.UseFont = True
        Me.lblNotes.Appearance.Options.UseForeColor = True
        Me.lblNotes.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblNotes.Location = New System.Drawing.Point(6, 6)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(881, 91)
        Me.lblNotes.StyleController = Me.LayoutControl2
        Me.lblNotes.TabIndex = 16
        Me.lblNotes.Text = resources.GetString("lblNotes.Text")
        '
        'cmdDown
        '
        Me.cmdDown.Location = New System.Drawing.Point(838, 312)
        Me.cmdDown.Name = "cmdDown"
        Me.cmdDown.Size = New System.Drawing.Size(49, 22)
        Me.cmdDown.StyleController = Me.LayoutControl2
        Me.cmdDown.TabIndex = 15
        Me.cmdDown.Text = "Down"
        '
        'cmdUp
        '
        Me.cmdUp.Location = New System.Drawing.Point(838, 279)
        Me.cmdUp.Name = "cmdUp"
        Me.cmdUp.Size = New System.Drawing.Size(49, 22)
        Me.cmdUp.StyleController = Me.LayoutControl2
        Me.cmdUp.TabIndex = 14
        Me.cmdUp.Text = "Up"
        '
        'cmdAddField
        '
        Me.cmdAddField.Location = New System.Drawing.Point(389, 273)
        Me.cmdAddField.Name = "cmdAddField"
        Me.cmdAddField.Size = New System.Drawing.Size(50, 22)
        Me.cmdAddField.StyleController = Me.LayoutControl2
        Me.cmdAddField.TabIndex = 4
        Me.cmdAddField.Text = ">>"
        '
        'GridCtrlSelected
        '
        '
        'GridCtrlSelected.EmbeddedNavigator
        '
        Me.GridCtrlSelected.EmbeddedNavigator.Name = ""
        Me.GridCtrlSelected.Location = New System.Drawing.Point(450, 133)
        Me.GridCtrlSelected.LookAndFeel.SkinName = "Office 2010 Black"
        Me.GridCtrlSelected.MainView = Me.GridViewSelectedField
        Me.GridCtrlSelected.Name = "GridCtrlSelected"
        Me.GridCtrlSelected.Size = New System.Drawing.Size(377, 398)
        Me.GridCtrlSelected.TabIndex = 12
        Me.GridCtrlSelected.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSelectedField})
        '
        'GridViewSelectedField
        '
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedField.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedField.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewSelectedField.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewSelectedField.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedField.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSelectedField.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSelectedField.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedField.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedField.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedField.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSelectedField.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedField.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewSelectedField.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSelectedField.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectedField.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSelectedField.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedField.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSelectedField.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedField.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSelectedField.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSelectedField.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSelectedField.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSelectedField.GridControl = Me.GridCtrlSelected
        Me.GridViewSelectedField.Name = "GridViewSelectedField"
        Me.GridViewSelectedField.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSelectedField.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSelectedField.OptionsView.ShowGroupPanel = False
        Me.GridViewSelectedField.PaintStyleName = "Flat"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(800, 542)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(87, 24)
        Me.cmdCancel.StyleController = Me.LayoutControl2
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "&Cancel"
        '
        'GridCtrlAll
        '
        '
        'GridCtrlAll.EmbeddedNavigator
        '
        Me.GridCtrlAll.EmbeddedNavigator.Name = ""
        Me.GridCtrlAll.Location = New System.Drawing.Point(6, 133)
        Me.GridCtrlAll.LookAndFeel.SkinName = "Office 2010 Black"
        Me.GridCtrlAll.MainView = Me.GridViewAvailableField
        Me.GridCtrlAll.Name = "GridCtrlAll"
        Me.GridCtrlAll.Size = New System.Drawing.Size(372, 398)
        Me.GridCtrlAll.TabIndex = 13
        Me.GridCtrlAll.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAvailableField})
        '
        'GridViewAvailableField
        '
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.Empty.BackColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAvailableField.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAvailableField.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewAvailableField.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewAvailableField.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAvailableField.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewAvailableField.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewAvailableField.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAvailableField.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAvailableField.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAvailableField.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewAvailableField.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAvailableField.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewAvailableField.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAvailableField.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAvailableField.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAvailableField.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewAvailableField.Appearance.Row.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.Row.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewAvailableField.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAvailableField.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewAvailableField.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewAvailableField.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAvailableField.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewAvailableField.GridControl = Me.GridCtrlAll
        Me.GridViewAvailableField.Name = "GridViewAvailableField"
        Me.GridViewAvailableField.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewAvailableField.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewAvailableField.OptionsView.ShowGroupPanel = False
        Me.GridViewAvailableField.PaintStyleName = "Flat"
        '
        'cmdAccept
        '
        Me.cmdAccept.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAccept.Location = New System.Drawing.Point(702, 542)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(87, 24)
        Me.cmdAccept.StyleController = Me.LayoutControl2
        Me.cmdAccept.TabIndex = 7
        Me.cmdAccept.TabStop = False
        Me.cmdAccept.Text = "&Accept"
        '
        'cmdRemoveField
        '
        Me.cmdRemoveField.Location = New System.Drawing.Point(389, 306)
        Me.cmdRemoveField.Name = "cmdRemoveField"
        Me.cmdRemoveField.Size = New System.Drawing.Size(50, 22)
        Me.cmdRemoveField.StyleController = Me.LayoutControl2
        Me.cmdRemoveField.TabIndex = 4
        Me.cmdRemoveField.Text = "<<"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Root"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.emptySpaceItem3, Me.layoutControlItem5, Me.layoutControlItem6, Me.layoutControlItem7, Me.SelectedListLayout, Me.AlllistLayout, Me.EmptySpaceItem2, Me.MoveLeftButton, Me.EmptySpaceItem1, Me.MoveNextButton, Me.EmptySpaceItem4, Me.EmptySpaceItem5, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(892, 571)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "Root"
        '
        'emptySpaceItem3
        '
        Me.emptySpaceItem3.CustomizationFormText = "emptySpaceItem3"
        Me.emptySpaceItem3.Location = New System.Drawing.Point(53, 536)
        Me.emptySpaceItem3.Name = "emptySpaceItem3"
        Me.emptySpaceItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.emptySpaceItem3.ShowInCustomizationForm = False
        Me.emptySpaceItem3.Size = New System.Drawing.Size(643, 35)
        Me.emptySpaceItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.emptySpaceItem3.Text = "emptySpaceItem3"
        Me.emptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'layoutControlItem5
        '
        Me.layoutControlItem5.Control = Me.cmdAccept
        Me.layoutControlItem5.CustomizationFormText = "layoutControlItem5"
        Me.layoutControlItem5.Location = New System.Drawing.Point(696, 536)
        Me.layoutControlItem5.MaxSize = New System.Drawing.Size(98, 35)
        Me.layoutControlItem5.MinSize = New System.Drawing.Size(98, 35)
        Me.layoutControlItem5.Name = "layoutControlItem5"
        Me.layoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.layoutControlItem5.Size = New System.Drawing.Size(98, 35)
        Me.layoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutControlItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutControlItem5.Text = "layoutControlItem5"
        Me.layoutControlItem5.TextLocation = DevExpress.Utils.Locations.Right
        Me.layoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem5.TextToControlDistance = 0
        Me.layoutControlItem5.TextVisible = False
        '
        'layoutControlItem6
        '
        Me.layoutControlItem6.Control = Me.cmdCancel
        Me.layoutControlItem6.CustomizationFormText = "layoutControlItem6"
        Me.layoutControlItem6.Location = New System.Drawing.Point(794, 536)
        Me.layoutControlItem6.MaxSize = New System.Drawing.Size(98, 35)
        Me.layoutControlItem6.MinSize = New System.Drawing.Size(98, 35)
        Me.layoutControlItem6.Name = "layoutControlItem6"
        Me.layoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.layoutControlItem6.Size = New System.Drawing.Size(98, 35)
        Me.layoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutControlItem6.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.layoutControlItem6.Text = "layoutControlItem6"
        Me.layoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem6.TextToControlDistance = 0
        Me.layoutControlItem6.TextVisible = False
        '
        'SelectedListLayout
        '
        Me.SelectedListLayout.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SelectedListLayout.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.SelectedListLayout.AppearanceItemCaption.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.SelectedListLayout.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedListLayout.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.SelectedListLayout.AppearanceItemCaption.Options.UseBackColor = True
        Me.SelectedListLayout.AppearanceItemCaption.Options.UseBorderColor = True
        Me.SelectedListLayout.AppearanceItemCaption.Options.UseFont = True
        Me.SelectedListLayout.AppearanceItemCaption.Options.UseForeColor = True
        Me.SelectedListLayout.Control = Me.GridCtrlSelected
        Me.SelectedListLayout.CustomizationFormText = "SelectedListLayout"
        Me.SelectedListLayout.Location = New System.Drawing.Point(444, 102)
        Me.SelectedListLayout.Name = "SelectedListLayout"
        Me.SelectedListLayout.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.SelectedListLayout.Size = New System.Drawing.Size(388, 434)
        Me.SelectedListLayout.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.SelectedListLayout.Text = "SelectedListLayout"
        Me.SelectedListLayout.TextLocation = DevExpress.Utils.Locations.Top
        Me.SelectedListLayout.TextSize = New System.Drawing.Size(130, 20)
        '
        'AlllistLayout
        '
        Me.AlllistLayout.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.AlllistLayout.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.AlllistLayout.AppearanceItemCaption.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.AlllistLayout.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlllistLayout.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.AlllistLayout.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlllistLayout.AppearanceItemCaption.Options.UseBackColor = True
        Me.AlllistLayout.AppearanceItemCaption.Options.UseBorderColor = True
        Me.AlllistLayout.AppearanceItemCaption.Options.UseFont = True
        Me.AlllistLayout.AppearanceItemCaption.Options.UseForeColor = True
        Me.AlllistLayout.Control = Me.GridCtrlAll
        Me.AlllistLayout.CustomizationFormText = "AlllistLayout"
        Me.AlllistLayout.Location = New System.Drawing.Point(0, 102)
        Me.AlllistLayout.Name = "AlllistLayout"
        Me.AlllistLayout.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.AlllistLayout.Size = New System.Drawing.Size(383, 434)
        Me.AlllistLayout.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.AlllistLayout.Text = "AlllistLayout"
        Me.AlllistLayout.TextLocation = DevExpress.Utils.Locations.Top
        Me.AlllistLayout.TextSize = New System.Drawing.Size(130, 20)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(383, 333)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.EmptySpaceItem2.ShowInCustomizationForm = False
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(61, 203)
        Me.EmptySpaceItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'MoveLeftButton
        '
        Me.MoveLeftButton.Control = Me.cmdRemoveField
        Me.MoveLeftButton.CustomizationFormText = "MoveLeftButton"
        Me.MoveLeftButton.Location = New System.Drawing.Point(383, 300)
        Me.MoveLeftButton.Name = "MoveLeftButton"
        Me.MoveLeftButton.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.MoveLeftButton.Size = New System.Drawing.Size(61, 33)
        Me.MoveLeftButton.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MoveLeftButton.Text = "MoveLeftButton"
        Me.MoveLeftButton.TextSize = New System.Drawing.Size(0, 0)
        Me.MoveLeftButton.TextToControlDistance = 0
        Me.MoveLeftButton.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(383, 102)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.EmptySpaceItem1.ShowInCustomizationForm = False
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(61, 165)
        Me.EmptySpaceItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'MoveNextButton
        '
        Me.MoveNextButton.Control = Me.cmdAddField
        Me.MoveNextButton.CustomizationFormText = "MoveNextButton"
        Me.MoveNextButton.Location = New System.Drawing.Point(383, 267)
        Me.MoveNextButton.Name = "MoveNextButton"
        Me.MoveNextButton.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.MoveNextButton.Size = New System.Drawing.Size(61, 33)
        Me.MoveNextButton.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.MoveNextButton.Text = "MoveNextButton"
        Me.MoveNextButton.TextSize = New System.Drawing.Size(0, 0)
        Me.MoveNextButton.TextToControlDistance = 0
        Me.MoveNextButton.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(832, 339)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(60, 197)
        Me.EmptySpaceItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(832, 102)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(60, 171)
        Me.EmptySpaceItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdUp
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(832, 273)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(60, 33)
        Me.LayoutControlItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdDown
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(832, 306)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(60, 33)
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lblNotes
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(892, 102)
        Me.LayoutControlItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(892, 571)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(892, 571)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2010 Black"
        '
        'XtraFrmStorageAddInfoSetupScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 571)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmStorageAddInfoSetupScreen"
        Me.Text = "Storage - Additional Information Setup Screen"
        CType(Me.layoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.GridCtrlSelected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSelectedField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridCtrlAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAvailableField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectedListLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlllistLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoveLeftButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoveNextButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmAddRemoveList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmAddRemoveList))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.emptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdMoveRight = New DevExpress.XtraEditors.SimpleButton()
        Me.GridCtrlSelected = New DevExpress.XtraGrid.GridControl()
        Me.GridViewSelectedList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.GridCtrlAll = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAllList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdMoveLeft = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.layoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SelectedListLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.AlllistLayout = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.MoveLeftButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.MoveNextButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.GridCtrlSelected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewSelectedList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridCtrlAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAllList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectedListLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlllistLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoveLeftButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoveNextButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(622, 380)
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(622, 380)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'emptySpaceItem3
        '
        Me.emptySpaceItem3.CustomizationFormText = "emptySpaceItem3"
        Me.emptySpaceItem3.Location = New System.Drawing.Point(40, 345)
        Me.emptySpaceItem3.Name = "emptySpaceItem3"
        Me.emptySpaceItem3.ShowInCustomizationForm = False
        Me.emptySpaceItem3.Size = New System.Drawing.Size(382, 35)
        Me.emptySpaceItem3.Text = "emptySpaceItem3"
        Me.emptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl2.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl2.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl2.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl2.Controls.Add(Me.cmdMoveRight)
        Me.LayoutControl2.Controls.Add(Me.GridCtrlSelected)
        Me.LayoutControl2.Controls.Add(Me.sbCustomization)
        Me.LayoutControl2.Controls.Add(Me.cmdCancel)
        Me.LayoutControl2.Controls.Add(Me.GridCtrlAll)
        Me.LayoutControl2.Controls.Add(Me.cmdAccept)
        Me.LayoutControl2.Controls.Add(Me.cmdMoveLeft)
        Me.LayoutControl2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.LookAndFeel.SkinName = "Black"
        Me.LayoutControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsView.AllowItemSkinning = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(622, 380)
        Me.LayoutControl2.TabIndex = 3
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'cmdMoveRight
        '
        Me.cmdMoveRight.Location = New System.Drawing.Point(299, 111)
        Me.cmdMoveRight.Name = "cmdMoveRight"
        Me.cmdMoveRight.Size = New System.Drawing.Size(29, 24)
        Me.cmdMoveRight.StyleController = Me.LayoutControl2
        Me.cmdMoveRight.TabIndex = 4
        Me.cmdMoveRight.Text = ">"
        '
        'GridCtrlSelected
        '
        Me.GridCtrlSelected.Location = New System.Drawing.Point(339, 24)
        Me.GridCtrlSelected.LookAndFeel.SkinName = "Money Twins"
        Me.GridCtrlSelected.MainView = Me.GridViewSelectedList
        Me.GridCtrlSelected.Name = "GridCtrlSelected"
        Me.GridCtrlSelected.Size = New System.Drawing.Size(278, 316)
        Me.GridCtrlSelected.TabIndex = 12
        Me.GridCtrlSelected.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewSelectedList})
        '
        'GridViewSelectedList
        '
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewSelectedList.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewSelectedList.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedList.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedList.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedList.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedList.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedList.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedList.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewSelectedList.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewSelectedList.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewSelectedList.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedList.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedList.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewSelectedList.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewSelectedList.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewSelectedList.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.HeaderPanel.BackColor = System.Drawing.Color.GhostWhite
        Me.GridViewSelectedList.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedList.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewSelectedList.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewSelectedList.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewSelectedList.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewSelectedList.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewSelectedList.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSelectedList.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewSelectedList.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewSelectedList.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewSelectedList.Appearance.Row.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.Row.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewSelectedList.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewSelectedList.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewSelectedList.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewSelectedList.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewSelectedList.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewSelectedList.GridControl = Me.GridCtrlSelected
        Me.GridViewSelectedList.Name = "GridViewSelectedList"
        Me.GridViewSelectedList.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewSelectedList.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewSelectedList.PaintStyleName = "Skin"
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(6, 351)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(29, 24)
        Me.sbCustomization.StyleController = Me.LayoutControl2
        Me.sbCustomization.TabIndex = 9
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Change Column Layout"
        Me.sbCustomization.ToolTipTitle = "Grid Customization"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(528, 351)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(89, 24)
        Me.cmdCancel.StyleController = Me.LayoutControl2
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "Cancel"
        '
        'GridCtrlAll
        '
        Me.GridCtrlAll.Location = New System.Drawing.Point(6, 24)
        Me.GridCtrlAll.LookAndFeel.SkinName = "Money Twins"
        Me.GridCtrlAll.MainView = Me.GridViewAllList
        Me.GridCtrlAll.Name = "GridCtrlAll"
        Me.GridCtrlAll.Size = New System.Drawing.Size(282, 316)
        Me.GridCtrlAll.TabIndex = 13
        Me.GridCtrlAll.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAllList})
        '
        'GridViewAllList
        '
        Me.GridViewAllList.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAllList.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAllList.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewAllList.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewAllList.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAllList.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAllList.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAllList.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewAllList.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewAllList.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAllList.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAllList.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAllList.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAllList.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAllList.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAllList.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewAllList.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewAllList.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.GridViewAllList.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAllList.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAllList.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAllList.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewAllList.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewAllList.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAllList.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAllList.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAllList.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewAllList.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAllList.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewAllList.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAllList.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAllList.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAllList.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewAllList.Appearance.Row.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.Row.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewAllList.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAllList.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewAllList.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewAllList.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAllList.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewAllList.GridControl = Me.GridCtrlAll
        Me.GridViewAllList.Name = "GridViewAllList"
        Me.GridViewAllList.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewAllList.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewAllList.PaintStyleName = "Skin"
        '
        'cmdAccept
        '
        Me.cmdAccept.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdAccept.Location = New System.Drawing.Point(428, 351)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(89, 24)
        Me.cmdAccept.StyleController = Me.LayoutControl2
        Me.cmdAccept.TabIndex = 7
        Me.cmdAccept.TabStop = False
        Me.cmdAccept.Text = "Accept"
        '
        'cmdMoveLeft
        '
        Me.cmdMoveLeft.Location = New System.Drawing.Point(299, 146)
        Me.cmdMoveLeft.Name = "cmdMoveLeft"
        Me.cmdMoveLeft.Size = New System.Drawing.Size(29, 24)
        Me.cmdMoveLeft.StyleController = Me.LayoutControl2
        Me.cmdMoveLeft.TabIndex = 4
        Me.cmdMoveLeft.Text = "<"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Root"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.emptySpaceItem3, Me.layoutControlItem5, Me.layoutControlItem6, Me.layoutControlItem7, Me.SelectedListLayout, Me.AlllistLayout, Me.EmptySpaceItem2, Me.MoveLeftButton, Me.MoveNextButton, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(622, 380)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "Root"
        '
        'layoutControlItem5
        '
        Me.layoutControlItem5.Control = Me.cmdAccept
        Me.layoutControlItem5.CustomizationFormText = "layoutControlItem5"
        Me.layoutControlItem5.Location = New System.Drawing.Point(422, 345)
        Me.layoutControlItem5.MaxSize = New System.Drawing.Size(100, 35)
        Me.layoutControlItem5.MinSize = New System.Drawing.Size(100, 35)
        Me.layoutControlItem5.Name = "layoutControlItem5"
        Me.layoutControlItem5.Size = New System.Drawing.Size(100, 35)
        Me.layoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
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
        Me.layoutControlItem6.Location = New System.Drawing.Point(522, 345)
        Me.layoutControlItem6.MaxSize = New System.Drawing.Size(100, 35)
        Me.layoutControlItem6.MinSize = New System.Drawing.Size(100, 35)
        Me.layoutControlItem6.Name = "layoutControlItem6"
        Me.layoutControlItem6.Size = New System.Drawing.Size(100, 35)
        Me.layoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutControlItem6.Text = "layoutControlItem6"
        Me.layoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.layoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem6.TextToControlDistance = 0
        Me.layoutControlItem6.TextVisible = False
        '
        'layoutControlItem7
        '
        Me.layoutControlItem7.Control = Me.sbCustomization
        Me.layoutControlItem7.CustomizationFormText = "LC_CUSTOMIZATION"
        Me.layoutControlItem7.Location = New System.Drawing.Point(0, 345)
        Me.layoutControlItem7.MaxSize = New System.Drawing.Size(40, 35)
        Me.layoutControlItem7.MinSize = New System.Drawing.Size(40, 35)
        Me.layoutControlItem7.Name = "layoutControlItem7"
        Me.layoutControlItem7.Size = New System.Drawing.Size(40, 35)
        Me.layoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.layoutControlItem7.Text = "LC_CUSTOMIZATION"
        Me.layoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.layoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.layoutControlItem7.TextToControlDistance = 0
        Me.layoutControlItem7.TextVisible = False
        '
        'SelectedListLayout
        '
        Me.SelectedListLayout.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectedListLayout.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.SelectedListLayout.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.SelectedListLayout.AppearanceItemCaption.Options.UseFont = True
        Me.SelectedListLayout.AppearanceItemCaption.Options.UseForeColor = True
        Me.SelectedListLayout.Control = Me.GridCtrlSelected
        Me.SelectedListLayout.CustomizationFormText = "Selected List"
        Me.SelectedListLayout.Location = New System.Drawing.Point(333, 0)
        Me.SelectedListLayout.MinSize = New System.Drawing.Size(111, 56)
        Me.SelectedListLayout.Name = "SelectedListLayout"
        Me.SelectedListLayout.Size = New System.Drawing.Size(289, 345)
        Me.SelectedListLayout.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.SelectedListLayout.Text = "Selected List"
        Me.SelectedListLayout.TextLocation = DevExpress.Utils.Locations.Top
        Me.SelectedListLayout.TextSize = New System.Drawing.Size(78, 13)
        '
        'AlllistLayout
        '
        Me.AlllistLayout.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlllistLayout.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.AlllistLayout.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.AlllistLayout.AppearanceItemCaption.Options.UseFont = True
        Me.AlllistLayout.AppearanceItemCaption.Options.UseForeColor = True
        Me.AlllistLayout.Control = Me.GridCtrlAll
        Me.AlllistLayout.CustomizationFormText = "All List"
        Me.AlllistLayout.Location = New System.Drawing.Point(0, 0)
        Me.AlllistLayout.MinSize = New System.Drawing.Size(111, 56)
        Me.AlllistLayout.Name = "AlllistLayout"
        Me.AlllistLayout.Size = New System.Drawing.Size(293, 345)
        Me.AlllistLayout.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.AlllistLayout.Text = "All List"
        Me.AlllistLayout.TextLocation = DevExpress.Utils.Locations.Top
        Me.AlllistLayout.TextSize = New System.Drawing.Size(78, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(293, 175)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(40, 30)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.ShowInCustomizationForm = False
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(40, 170)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'MoveLeftButton
        '
        Me.MoveLeftButton.Control = Me.cmdMoveLeft
        Me.MoveLeftButton.CustomizationFormText = "MoveLeftButton"
        Me.MoveLeftButton.Location = New System.Drawing.Point(293, 140)
        Me.MoveLeftButton.MaxSize = New System.Drawing.Size(40, 35)
        Me.MoveLeftButton.MinSize = New System.Drawing.Size(40, 35)
        Me.MoveLeftButton.Name = "MoveLeftButton"
        Me.MoveLeftButton.Size = New System.Drawing.Size(40, 35)
        Me.MoveLeftButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.MoveLeftButton.Text = "MoveLeftButton"
        Me.MoveLeftButton.TextLocation = DevExpress.Utils.Locations.Left
        Me.MoveLeftButton.TextSize = New System.Drawing.Size(0, 0)
        Me.MoveLeftButton.TextToControlDistance = 0
        Me.MoveLeftButton.TextVisible = False
        '
        'MoveNextButton
        '
        Me.MoveNextButton.Control = Me.cmdMoveRight
        Me.MoveNextButton.CustomizationFormText = "MoveNextButton"
        Me.MoveNextButton.Location = New System.Drawing.Point(293, 105)
        Me.MoveNextButton.MaxSize = New System.Drawing.Size(40, 35)
        Me.MoveNextButton.MinSize = New System.Drawing.Size(40, 35)
        Me.MoveNextButton.Name = "MoveNextButton"
        Me.MoveNextButton.Size = New System.Drawing.Size(40, 35)
        Me.MoveNextButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.MoveNextButton.Text = "MoveNextButton"
        Me.MoveNextButton.TextLocation = DevExpress.Utils.Locations.Left
        Me.MoveNextButton.TextSize = New System.Drawing.Size(0, 0)
        Me.MoveNextButton.TextToControlDistance = 0
        Me.MoveNextButton.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(293, 0)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(40, 30)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.ShowInCustomizationForm = False
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(40, 105)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2010 Black"
        '
        'Appearance
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        '
        'XtraFrmAddRemoveList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(622, 380)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.LookAndFeel.SkinName = "Black"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmAddRemoveList"
        Me.Text = "Add Remove"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.GridCtrlSelected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewSelectedList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridCtrlAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAllList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectedListLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlllistLayout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoveLeftButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoveNextButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents emptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GridCtrlSelected As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewSelectedList As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton
    Private WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridCtrlAll As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAllList As DevExpress.XtraGrid.Views.Grid.GridView
    Private WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Private WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Private WithEvents layoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents layoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SelectedListLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AlllistLayout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdMoveLeft As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents MoveLeftButton As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdMoveRight As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MoveNextButton As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
End Class

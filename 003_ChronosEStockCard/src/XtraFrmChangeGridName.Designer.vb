<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmChangeGridName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmChangeGridName))
        Me.GridControlChangeGridColumnName = New DevExpress.XtraGrid.GridControl()
        Me.GridViewChgGridColumnName = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControl = New DevExpress.XtraLayout.LayoutControl()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.GridControlChangeGridColumnName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewChgGridColumnName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridControlChangeGridColumnName
        '
        Me.GridControlChangeGridColumnName.Location = New System.Drawing.Point(8, 33)
        Me.GridControlChangeGridColumnName.LookAndFeel.SkinName = "Office 2010 Black"
        Me.GridControlChangeGridColumnName.MainView = Me.GridViewChgGridColumnName
        Me.GridControlChangeGridColumnName.Name = "GridControlChangeGridColumnName"
        Me.GridControlChangeGridColumnName.Size = New System.Drawing.Size(697, 306)
        Me.GridControlChangeGridColumnName.TabIndex = 0
        Me.GridControlChangeGridColumnName.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewChgGridColumnName})
        '
        'GridViewChgGridColumnName
        '
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewChgGridColumnName.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewChgGridColumnName.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.BackColor = System.Drawing.Color.DodgerBlue
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewChgGridColumnName.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewChgGridColumnName.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewChgGridColumnName.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewChgGridColumnName.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewChgGridColumnName.Appearance.Row.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.Row.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewChgGridColumnName.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewChgGridColumnName.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewChgGridColumnName.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewChgGridColumnName.GridControl = Me.GridControlChangeGridColumnName
        Me.GridViewChgGridColumnName.Name = "GridViewChgGridColumnName"
        Me.GridViewChgGridColumnName.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewChgGridColumnName.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewChgGridColumnName.OptionsView.ShowGroupPanel = False
        Me.GridViewChgGridColumnName.PaintStyleName = "Style3D"
        '
        'LayoutControl
        '
        Me.LayoutControl.Controls.Add(Me.sbCustomization)
        Me.LayoutControl.Controls.Add(Me.cmdAccept)
        Me.LayoutControl.Controls.Add(Me.GridControlChangeGridColumnName)
        Me.LayoutControl.Controls.Add(Me.cmdCancel)
        Me.LayoutControl.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl.LookAndFeel.SkinName = "Blue"
        Me.LayoutControl.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl.Name = "LayoutControl"
        Me.LayoutControl.Root = Me.LayoutControlGroup1
        Me.LayoutControl.Size = New System.Drawing.Size(712, 414)
        Me.LayoutControl.TabIndex = 1
        Me.LayoutControl.Text = "DefaultLayoutControl1"
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(8, 350)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(49, 57)
        Me.sbCustomization.StyleController = Me.LayoutControl
        Me.sbCustomization.TabIndex = 18
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Choose buttons which are showed at bottom right."
        Me.sbCustomization.ToolTipTitle = "Show"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(415, 350)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(139, 57)
        Me.cmdAccept.StyleController = Me.LayoutControl
        Me.cmdAccept.TabIndex = 5
        Me.cmdAccept.Text = "&Accept"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(565, 350)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(140, 57)
        Me.cmdCancel.StyleController = Me.LayoutControl
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "&Cancel"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(712, 414)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlItem1.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.LayoutControlItem1.AppearanceItemCaption.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem1.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseBackColor = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.GridControlChangeGridColumnName
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(708, 342)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(154, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(60, 342)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(182, 68)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdCancel
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(557, 342)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(56, 33)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(151, 68)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdAccept
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(407, 342)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(57, 33)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(150, 68)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(242, 342)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(165, 68)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.sbCustomization
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 342)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(39, 35)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(60, 68)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "DevExpress Dark Style"
        '
        'XtraFrmChangeGridName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 414)
        Me.Controls.Add(Me.LayoutControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.LookAndFeel.SkinName = "DevExpress Style"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LookAndFeel.UseWindowsXPTheme = True
        Me.Name = "XtraFrmChangeGridName"
        Me.Text = "Change Column Name"
        CType(Me.GridControlChangeGridColumnName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewChgGridColumnName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridControlChangeGridColumnName As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewChgGridColumnName As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControl As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
End Class

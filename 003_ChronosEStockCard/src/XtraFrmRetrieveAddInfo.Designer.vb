<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmRetrieveAddInfo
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmRetrieveAddInfo))
        Me.GridCtrlAddInfo = New DevExpress.XtraGrid.GridControl
        Me.GridViewAddInfo = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.XtraFrmRetrieveAddInfoConvertedLayout = New DevExpress.XtraLayout.LayoutControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.cmdSetup = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutConverter1 = New DevExpress.XtraLayout.Converter.LayoutConverter(Me.components)
        CType(Me.GridCtrlAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAddInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraFrmRetrieveAddInfoConvertedLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraFrmRetrieveAddInfoConvertedLayout.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridCtrlAddInfo.EmbeddedNavigator
        '
        Me.GridCtrlAddInfo.EmbeddedNavigator.Name = ""
        Me.GridCtrlAddInfo.Location = New System.Drawing.Point(11, 79)
        Me.GridCtrlAddInfo.MainView = Me.GridViewAddInfo
        Me.GridCtrlAddInfo.Name = "GridCtrlAddInfo"
        Me.GridCtrlAddInfo.Size = New System.Drawing.Size(723, 357)
        Me.GridCtrlAddInfo.TabIndex = 0
        Me.GridCtrlAddInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAddInfo})
        '
        'GridViewAddInfo
        '
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewAddInfo.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewAddInfo.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewAddInfo.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewAddInfo.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAddInfo.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewAddInfo.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewAddInfo.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAddInfo.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewAddInfo.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAddInfo.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAddInfo.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAddInfo.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewAddInfo.Appearance.Row.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.Row.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewAddInfo.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAddInfo.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewAddInfo.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewAddInfo.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAddInfo.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewAddInfo.GridControl = Me.GridCtrlAddInfo
        Me.GridViewAddInfo.Name = "GridViewAddInfo"
        Me.GridViewAddInfo.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewAddInfo.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewAddInfo.PaintStyleName = "WindowsXP"
        '
        'XtraFrmRetrieveAddInfoConvertedLayout
        '
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Controls.Add(Me.LabelControl1)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Controls.Add(Me.cmdSetup)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Controls.Add(Me.cmdAccept)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Controls.Add(Me.cmdCancel)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Controls.Add(Me.GridCtrlAddInfo)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Location = New System.Drawing.Point(0, 0)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.LookAndFeel.SkinName = "Darkroom"
        Me.XtraFrmRetrieveAddInfoConvertedLayout.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Name = "XtraFrmRetrieveAddInfoConvertedLayout"
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Root = Me.LayoutControlGroup1
        Me.XtraFrmRetrieveAddInfoConvertedLayout.Size = New System.Drawing.Size(744, 481)
        Me.XtraFrmRetrieveAddInfoConvertedLayout.TabIndex = 4
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Red
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(11, 29)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(347, 39)
        Me.LabelControl1.StyleController = Me.XtraFrmRetrieveAddInfoConvertedLayout
        Me.LabelControl1.TabIndex = 18
        Me.LabelControl1.Text = "Default OUT Txn Task is set to following value, please amend respective field enc" & _
            "losed by a yellow color box:"
        '
        'cmdSetup
        '
        Me.cmdSetup.Image = CType(resources.GetObject("cmdSetup.Image"), System.Drawing.Image)
        Me.cmdSetup.Location = New System.Drawing.Point(8, 450)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(33, 24)
        Me.cmdSetup.StyleController = Me.XtraFrmRetrieveAddInfoConvertedLayout
        Me.cmdSetup.TabIndex = 17
        Me.cmdSetup.TabStop = False
        Me.cmdSetup.ToolTip = "Customize fields layout"
        Me.cmdSetup.ToolTipTitle = "Show"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(548, 450)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(89, 22)
        Me.cmdAccept.StyleController = Me.XtraFrmRetrieveAddInfoConvertedLayout
        Me.cmdAccept.TabIndex = 3
        Me.cmdAccept.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(648, 450)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(89, 22)
        Me.cmdCancel.StyleController = Me.XtraFrmRetrieveAddInfoConvertedLayout
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.EmptySpaceItem1, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(744, 481)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdAccept
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(540, 442)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdCancel
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(640, 442)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.ShowInCustomizationForm = False
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(740, 442)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Text = " Additional Information "
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.GridCtrlAddInfo
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(734, 368)
        Me.LayoutControlItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LabelControl1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(734, 50)
        Me.LayoutControlItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(44, 442)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(496, 35)
        Me.EmptySpaceItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdSetup
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 442)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(44, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(44, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(44, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem5.Text = "LayoutControlItem1"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Darkroom"
        '
        'XtraFrmRetrieveAddInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 481)
        Me.Controls.Add(Me.XtraFrmRetrieveAddInfoConvertedLayout)
        Me.LookAndFeel.SkinName = "Sharp Plus"
        Me.Name = "XtraFrmRetrieveAddInfo"
        Me.Text = "Additional Information"
        CType(Me.GridCtrlAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAddInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraFrmRetrieveAddInfoConvertedLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraFrmRetrieveAddInfoConvertedLayout.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridCtrlAddInfo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAddInfo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents XtraFrmRetrieveAddInfoConvertedLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutConverter1 As DevExpress.XtraLayout.Converter.LayoutConverter
    Private WithEvents cmdSetup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem

End Class

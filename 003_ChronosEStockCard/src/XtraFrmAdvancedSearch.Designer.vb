<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmAdvancedSearch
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
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmAdvancedSearch))
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtSerialNo = New DevExpress.XtraEditors.TextEdit()
        Me.gcAdvancedInfo = New DevExpress.XtraGrid.GridControl()
        Me.GridViewAdvancedSearch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtItemCode = New DevExpress.XtraEditors.ButtonEdit()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.txtLocCode = New DevExpress.XtraEditors.ButtonEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtSerialNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAdvancedInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewAdvancedSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAccept
        '
        Me.cmdAccept.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.cmdAccept.Appearance.Options.UseForeColor = True
        Me.cmdAccept.Location = New System.Drawing.Point(465, 406)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(89, 24)
        Me.cmdAccept.StyleController = Me.LayoutControl1
        Me.cmdAccept.TabIndex = 15
        Me.cmdAccept.Text = "ตกลง"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.txtSerialNo)
        Me.LayoutControl1.Controls.Add(Me.gcAdvancedInfo)
        Me.LayoutControl1.Controls.Add(Me.cmdAccept)
        Me.LayoutControl1.Controls.Add(Me.txtItemCode)
        Me.LayoutControl1.Controls.Add(Me.cmdCancel)
        Me.LayoutControl1.Controls.Add(Me.sbCustomization)
        Me.LayoutControl1.Controls.Add(Me.txtLocCode)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.LookAndFeel.SkinName = "Blue"
        Me.LayoutControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(669, 437)
        Me.LayoutControl1.TabIndex = 16
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Location = New System.Drawing.Point(88, 95)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(136, 20)
        Me.txtSerialNo.StyleController = Me.LayoutControl1
        Me.txtSerialNo.TabIndex = 18
        '
        'gcAdvancedInfo
        '
        GridLevelNode1.RelationName = "StockFilter"
        Me.gcAdvancedInfo.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.gcAdvancedInfo.Location = New System.Drawing.Point(11, 150)
        Me.gcAdvancedInfo.LookAndFeel.SkinName = "Black"
        Me.gcAdvancedInfo.MainView = Me.GridViewAdvancedSearch
        Me.gcAdvancedInfo.Name = "gcAdvancedInfo"
        Me.gcAdvancedInfo.Size = New System.Drawing.Size(648, 242)
        Me.gcAdvancedInfo.TabIndex = 0
        Me.gcAdvancedInfo.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewAdvancedSearch})
        '
        'GridViewAdvancedSearch
        '
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridViewAdvancedSearch.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.GridViewAdvancedSearch.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.BackColor = System.Drawing.Color.DodgerBlue
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewAdvancedSearch.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewAdvancedSearch.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewAdvancedSearch.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewAdvancedSearch.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewAdvancedSearch.Appearance.Row.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.Row.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewAdvancedSearch.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewAdvancedSearch.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewAdvancedSearch.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewAdvancedSearch.GridControl = Me.gcAdvancedInfo
        Me.GridViewAdvancedSearch.Name = "GridViewAdvancedSearch"
        Me.GridViewAdvancedSearch.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewAdvancedSearch.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewAdvancedSearch.PaintStyleName = "Office2003"
        '
        'txtItemCode
        '
        Me.txtItemCode.Location = New System.Drawing.Point(88, 29)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemCode.Properties.Appearance.Options.UseBackColor = True
        Me.txtItemCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtItemCode.Properties.ReadOnly = True
        Me.txtItemCode.Size = New System.Drawing.Size(567, 20)
        Me.txtItemCode.StyleController = Me.LayoutControl1
        Me.txtItemCode.TabIndex = 7
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(565, 406)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(97, 24)
        Me.cmdCancel.StyleController = Me.LayoutControl1
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "ยกเลิก"
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(8, 406)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(29, 24)
        Me.sbCustomization.StyleController = Me.LayoutControl1
        Me.sbCustomization.TabIndex = 17
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Show Customization Form (Alt+C)"
        Me.sbCustomization.ToolTipTitle = "Show"
        '
        'txtLocCode
        '
        Me.txtLocCode.Location = New System.Drawing.Point(88, 64)
        Me.txtLocCode.Name = "txtLocCode"
        Me.txtLocCode.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocCode.Properties.Appearance.Options.UseBackColor = True
        Me.txtLocCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLocCode.Properties.ReadOnly = True
        Me.txtLocCode.Size = New System.Drawing.Size(567, 20)
        Me.txtLocCode.StyleController = Me.LayoutControl1
        Me.txtLocCode.TabIndex = 8
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlGroup2, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlGroup4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(669, 437)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdCancel
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(557, 398)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(108, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(108, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(108, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdAccept
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(457, 398)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.BackColor = System.Drawing.Color.MediumSlateBlue
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseBackColor = True
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Show By"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(665, 121)
        Me.LayoutControlGroup2.Text = "เงื่อนไขค้นหา"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlGroup3.AppearanceGroup.BackColor2 = System.Drawing.Color.AliceBlue
        Me.LayoutControlGroup3.AppearanceGroup.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlGroup3.AppearanceGroup.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlGroup3.AppearanceGroup.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseBackColor = True
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseBorderColor = True
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseForeColor = True
        Me.LayoutControlGroup3.AppearanceItemCaption.BackColor = System.Drawing.Color.Transparent
        Me.LayoutControlGroup3.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.LayoutControlGroup3.AppearanceItemCaption.BorderColor = System.Drawing.Color.Transparent
        Me.LayoutControlGroup3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Black
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseBackColor = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlGroup3.CustomizationFormText = "Show By"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(665, 121)
        Me.LayoutControlGroup3.Text = "แสดงตาม"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtItemCode
        Me.LayoutControlItem1.CustomizationFormText = "ประเภท :"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(655, 35)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(655, 35)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(659, 35)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "ประเภท :"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtLocCode
        Me.LayoutControlItem2.CustomizationFormText = "ที่เก็บ / สถานที่ :"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(655, 31)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(655, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(659, 31)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "ที่เก็บ / สถานที่ :"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txtSerialNo
        Me.LayoutControlItem4.CustomizationFormText = "Serial No.:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(224, 31)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(224, 31)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(659, 31)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "Serial No.:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(72, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.sbCustomization
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 398)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(40, 398)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(417, 35)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseForeColor = True
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 121)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(665, 277)
        Me.LayoutControlGroup4.Text = "เลือกรายการ"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlItem3.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.LayoutControlItem3.AppearanceItemCaption.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem3.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseBackColor = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseBorderColor = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.Control = Me.gcAdvancedInfo
        Me.LayoutControlItem3.CustomizationFormText = "รายการ : "
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(111, 56)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(659, 253)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "รายการ : "
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'XtraFrmAdvancedSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(669, 437)
        Me.Controls.Add(Me.LayoutControl1)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmAdvancedSearch"
        Me.Text = "Search Criteria"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtSerialNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAdvancedInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewAdvancedSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcAdvancedInfo As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewAdvancedSearch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtLocCode As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents txtItemCode As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents sbCustomization As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents txtSerialNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
End Class

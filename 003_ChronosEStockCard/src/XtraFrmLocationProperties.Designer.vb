<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmLocationProperties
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
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LayoutControlLocationProperties = New DevExpress.XtraLayout.LayoutControl()
        Me.chkRacking = New System.Windows.Forms.CheckedListBox()
        Me.txtLocKeyword = New DevExpress.XtraEditors.TextEdit()
        Me.rdByKeyword = New System.Windows.Forms.RadioButton()
        Me.txtLocationCode = New DevExpress.XtraEditors.TextEdit()
        Me.rdBySelectedLocation = New System.Windows.Forms.RadioButton()
        Me.cmdRemoveItem = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdApply = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemoveLoc = New DevExpress.XtraEditors.SimpleButton()
        Me.rdByRack = New System.Windows.Forms.RadioButton()
        Me.cmdMoreLoc = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControlLocation = New DevExpress.XtraGrid.GridControl()
        Me.GridViewLocation = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridControlItemCode = New DevExpress.XtraGrid.GridControl()
        Me.GridViewItemList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdAddItem = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroupLocationrProperties = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControlLocationProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlLocationProperties.SuspendLayout()
        CType(Me.txtLocKeyword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLocationCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlItemCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewItemList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroupLocationrProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Caramel"
        '
        'LayoutControlLocationProperties
        '
        Me.LayoutControlLocationProperties.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlLocationProperties.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlLocationProperties.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlLocationProperties.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlLocationProperties.Controls.Add(Me.chkRacking)
        Me.LayoutControlLocationProperties.Controls.Add(Me.txtLocKeyword)
        Me.LayoutControlLocationProperties.Controls.Add(Me.rdByKeyword)
        Me.LayoutControlLocationProperties.Controls.Add(Me.txtLocationCode)
        Me.LayoutControlLocationProperties.Controls.Add(Me.rdBySelectedLocation)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdRemoveItem)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdApply)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdCancel)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdRemoveLoc)
        Me.LayoutControlLocationProperties.Controls.Add(Me.rdByRack)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdMoreLoc)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdAccept)
        Me.LayoutControlLocationProperties.Controls.Add(Me.GridControlLocation)
        Me.LayoutControlLocationProperties.Controls.Add(Me.GridControlItemCode)
        Me.LayoutControlLocationProperties.Controls.Add(Me.cmdAddItem)
        Me.LayoutControlLocationProperties.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlLocationProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlLocationProperties.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlLocationProperties.LookAndFeel.SkinName = "Caramel"
        Me.LayoutControlLocationProperties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlLocationProperties.Name = "LayoutControlLocationProperties"
        Me.LayoutControlLocationProperties.Root = Me.LayoutControlGroup1
        Me.LayoutControlLocationProperties.Size = New System.Drawing.Size(790, 450)
        Me.LayoutControlLocationProperties.TabIndex = 0
        Me.LayoutControlLocationProperties.Text = "LayoutControl1"
        '
        'chkRacking
        '
        Me.chkRacking.CheckOnClick = True
        Me.chkRacking.FormattingEnabled = True
        Me.chkRacking.IntegralHeight = False
        Me.chkRacking.Location = New System.Drawing.Point(270, 93)
        Me.chkRacking.Name = "chkRacking"
        Me.chkRacking.Size = New System.Drawing.Size(205, 92)
        Me.chkRacking.TabIndex = 20
        '
        'txtLocKeyword
        '
        Me.txtLocKeyword.Location = New System.Drawing.Point(270, 299)
        Me.txtLocKeyword.Name = "txtLocKeyword"
        Me.txtLocKeyword.Size = New System.Drawing.Size(205, 20)
        Me.txtLocKeyword.StyleController = Me.LayoutControlLocationProperties
        Me.txtLocKeyword.TabIndex = 19
        '
        'rdByKeyword
        '
        Me.rdByKeyword.Location = New System.Drawing.Point(270, 263)
        Me.rdByKeyword.Name = "rdByKeyword"
        Me.rdByKeyword.Size = New System.Drawing.Size(205, 25)
        Me.rdByKeyword.TabIndex = 18
        Me.rdByKeyword.TabStop = True
        Me.rdByKeyword.Text = "By Keyword"
        Me.rdByKeyword.UseVisualStyleBackColor = True
        '
        'txtLocationCode
        '
        Me.txtLocationCode.Location = New System.Drawing.Point(270, 232)
        Me.txtLocationCode.Name = "txtLocationCode"
        Me.txtLocationCode.Size = New System.Drawing.Size(205, 20)
        Me.txtLocationCode.StyleController = Me.LayoutControlLocationProperties
        Me.txtLocationCode.TabIndex = 17
        '
        'rdBySelectedLocation
        '
        Me.rdBySelectedLocation.Location = New System.Drawing.Point(270, 196)
        Me.rdBySelectedLocation.Name = "rdBySelectedLocation"
        Me.rdBySelectedLocation.Size = New System.Drawing.Size(205, 25)
        Me.rdBySelectedLocation.TabIndex = 16
        Me.rdBySelectedLocation.TabStop = True
        Me.rdBySelectedLocation.Text = "By Selected Location"
        Me.rdBySelectedLocation.UseVisualStyleBackColor = True
        '
        'cmdRemoveItem
        '
        Me.cmdRemoveItem.Location = New System.Drawing.Point(129, 381)
        Me.cmdRemoveItem.Name = "cmdRemoveItem"
        Me.cmdRemoveItem.Size = New System.Drawing.Size(100, 22)
        Me.cmdRemoveItem.StyleController = Me.LayoutControlLocationProperties
        Me.cmdRemoveItem.TabIndex = 13
        Me.cmdRemoveItem.Text = "Remove"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(267, 381)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(213, 22)
        Me.cmdApply.StyleController = Me.LayoutControlLocationProperties
        Me.cmdApply.TabIndex = 12
        Me.cmdApply.Text = "Apply Properties To Location"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(704, 422)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 22)
        Me.cmdCancel.StyleController = Me.LayoutControlLocationProperties
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdRemoveLoc
        '
        Me.cmdRemoveLoc.Location = New System.Drawing.Point(610, 381)
        Me.cmdRemoveLoc.Name = "cmdRemoveLoc"
        Me.cmdRemoveLoc.Size = New System.Drawing.Size(166, 22)
        Me.cmdRemoveLoc.StyleController = Me.LayoutControlLocationProperties
        Me.cmdRemoveLoc.TabIndex = 8
        Me.cmdRemoveLoc.Text = "Remove Item From Selection"
        '
        'rdByRack
        '
        Me.rdByRack.Location = New System.Drawing.Point(270, 57)
        Me.rdByRack.Name = "rdByRack"
        Me.rdByRack.Size = New System.Drawing.Size(205, 25)
        Me.rdByRack.TabIndex = 14
        Me.rdByRack.TabStop = True
        Me.rdByRack.Text = "By Rack"
        Me.rdByRack.UseVisualStyleBackColor = True
        '
        'cmdMoreLoc
        '
        Me.cmdMoreLoc.Location = New System.Drawing.Point(491, 381)
        Me.cmdMoreLoc.Name = "cmdMoreLoc"
        Me.cmdMoreLoc.Size = New System.Drawing.Size(108, 22)
        Me.cmdMoreLoc.StyleController = Me.LayoutControlLocationProperties
        Me.cmdMoreLoc.TabIndex = 7
        Me.cmdMoreLoc.Text = "More..."
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(611, 422)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(82, 22)
        Me.cmdAccept.StyleController = Me.LayoutControlLocationProperties
        Me.cmdAccept.TabIndex = 11
        Me.cmdAccept.Text = "OK"
        '
        'GridControlLocation
        '
        Me.GridControlLocation.Location = New System.Drawing.Point(492, 57)
        Me.GridControlLocation.MainView = Me.GridViewLocation
        Me.GridControlLocation.Name = "GridControlLocation"
        Me.GridControlLocation.Size = New System.Drawing.Size(281, 310)
        Me.GridControlLocation.TabIndex = 5
        Me.GridControlLocation.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLocation})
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
        Me.GridViewLocation.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewLocation.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewLocation.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.GridViewLocation.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewLocation.Appearance.GroupPanel.Options.UseBorderColor = True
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
        Me.GridViewLocation.GridControl = Me.GridControlLocation
        Me.GridViewLocation.Name = "GridViewLocation"
        Me.GridViewLocation.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewLocation.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewLocation.PaintStyleName = "Office2003"
        '
        'GridControlItemCode
        '
        Me.GridControlItemCode.Location = New System.Drawing.Point(18, 57)
        Me.GridControlItemCode.MainView = Me.GridViewItemList
        Me.GridControlItemCode.Name = "GridControlItemCode"
        Me.GridControlItemCode.Size = New System.Drawing.Size(235, 310)
        Me.GridControlItemCode.TabIndex = 4
        Me.GridControlItemCode.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewItemList, Me.GridView2})
        '
        'GridViewItemList
        '
        Me.GridViewItemList.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemList.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemList.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewItemList.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewItemList.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemList.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemList.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewItemList.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewItemList.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewItemList.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemList.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemList.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemList.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemList.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemList.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemList.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewItemList.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewItemList.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemList.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemList.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemList.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewItemList.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewItemList.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemList.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemList.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemList.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewItemList.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemList.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewItemList.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewItemList.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewItemList.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewItemList.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemList.Appearance.Row.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.Row.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewItemList.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewItemList.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewItemList.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewItemList.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewItemList.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewItemList.GridControl = Me.GridControlItemCode
        Me.GridViewItemList.Name = "GridViewItemList"
        Me.GridViewItemList.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewItemList.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewItemList.PaintStyleName = "Office2003"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControlItemCode
        Me.GridView2.Name = "GridView2"
        '
        'cmdAddItem
        '
        Me.cmdAddItem.Location = New System.Drawing.Point(15, 381)
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Size = New System.Drawing.Size(103, 22)
        Me.cmdAddItem.StyleController = Me.LayoutControlLocationProperties
        Me.cmdAddItem.TabIndex = 6
        Me.cmdAddItem.Text = "Add Item"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroupLocationrProperties, Me.EmptySpaceItem2, Me.LayoutControlItem8, Me.LayoutControlItem9})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(790, 450)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroupLocationrProperties
        '
        Me.TabbedControlGroupLocationrProperties.CustomizationFormText = "TabbedControlGroupLocationrProperties"
        Me.TabbedControlGroupLocationrProperties.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroupLocationrProperties.Name = "TabbedControlGroupLocationrProperties"
        Me.TabbedControlGroupLocationrProperties.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroupLocationrProperties.SelectedTabPageIndex = 0
        Me.TabbedControlGroupLocationrProperties.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[True]
        Me.TabbedControlGroupLocationrProperties.Size = New System.Drawing.Size(788, 415)
        Me.TabbedControlGroupLocationrProperties.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroupLocationrProperties.Text = "TabbedControlGroupLocationrProperties"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.EmptySpaceItem5, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem10, Me.LayoutControlItem4, Me.LayoutControlItem11, Me.LayoutControlGroup5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(772, 378)
        Me.LayoutControlGroup2.Text = "Location Setup Modes"
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(252, 297)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(222, 48)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "Items"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(252, 345)
        Me.LayoutControlGroup3.Text = "Items"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GridControlItemCode
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(246, 321)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Locations..."
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(474, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(298, 345)
        Me.LayoutControlGroup4.Text = "Locations..."
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.GridControlLocation
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(292, 321)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(225, 345)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(27, 33)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdMoreLoc
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(476, 345)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(119, 33)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdRemoveLoc
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(595, 345)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(177, 33)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdApply
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(252, 345)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(224, 33)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdAddItem
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 345)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(114, 33)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdRemoveItem
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(114, 345)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(111, 33)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "Setup Options"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem12})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(252, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(222, 297)
        Me.LayoutControlGroup5.Text = "Setup Options"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.rdByRack
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(216, 36)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.rdBySelectedLocation
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 139)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(216, 36)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.txtLocationCode
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 175)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.rdByKeyword
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 206)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(216, 36)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.txtLocKeyword
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 242)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkRacking
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 36)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(216, 103)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 415)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(604, 33)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdCancel
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(697, 415)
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
        Me.LayoutControlItem9.Control = Me.cmdAccept
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(604, 415)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(93, 33)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GridControlItemCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(212, 364)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(41, 20)
        '
        'XtraFrmLocationProperties
        '
        Me.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 450)
        Me.Controls.Add(Me.LayoutControlLocationProperties)
        Me.LookAndFeel.SkinName = "Black"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmLocationProperties"
        Me.Text = "Location Properties"
        CType(Me.LayoutControlLocationProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlLocationProperties.ResumeLayout(False)
        CType(Me.txtLocKeyword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLocationCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlItemCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewItemList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroupLocationrProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControlLocationProperties As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GridControlLocation As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewLocation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlItemCode As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewItemList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroupLocationrProperties As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdAddItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdRemoveLoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdMoreLoc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdApply As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdRemoveItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtLocationCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents rdBySelectedLocation As System.Windows.Forms.RadioButton
    Friend WithEvents rdByRack As System.Windows.Forms.RadioButton
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtLocKeyword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents rdByKeyword As System.Windows.Forms.RadioButton
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chkRacking As System.Windows.Forms.CheckedListBox
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem

End Class

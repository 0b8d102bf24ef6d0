Partial Class XtraFrmRptDesign
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.LayoutControlDocument = New DevExpress.XtraLayout.LayoutControl
        Me.cmdAssignDoc = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRemovedoc = New DevExpress.XtraEditors.SimpleButton
        Me.GridCtrlDoc = New DevExpress.XtraGrid.GridControl
        Me.GridViewDoc = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdCopy = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPreview = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRemove = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdModify = New DevExpress.XtraEditors.SimpleButton
        Me.GridCtrlDefault = New DevExpress.XtraGrid.GridControl
        Me.GridViewDefault = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdNew = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControlDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlDocument.SuspendLayout()
        CType(Me.GridCtrlDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridCtrlDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControlDocument
        '
        Me.LayoutControlDocument.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlDocument.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlDocument.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlDocument.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlDocument.Controls.Add(Me.cmdAssignDoc)
        Me.LayoutControlDocument.Controls.Add(Me.cmdRemovedoc)
        Me.LayoutControlDocument.Controls.Add(Me.GridCtrlDoc)
        Me.LayoutControlDocument.Controls.Add(Me.cmdCopy)
        Me.LayoutControlDocument.Controls.Add(Me.cmdPreview)
        Me.LayoutControlDocument.Controls.Add(Me.cmdRemove)
        Me.LayoutControlDocument.Controls.Add(Me.cmdSave)
        Me.LayoutControlDocument.Controls.Add(Me.cmdModify)
        Me.LayoutControlDocument.Controls.Add(Me.GridCtrlDefault)
        Me.LayoutControlDocument.Controls.Add(Me.cmdNew)
        Me.LayoutControlDocument.Controls.Add(Me.cmdClose)
        Me.LayoutControlDocument.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlDocument.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlDocument.LookAndFeel.SkinName = "Money Twins"
        Me.LayoutControlDocument.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlDocument.Name = "LayoutControlDocument"
        Me.LayoutControlDocument.Root = Me.LayoutControlGroup1
        Me.LayoutControlDocument.Size = New System.Drawing.Size(942, 575)
        Me.LayoutControlDocument.TabIndex = 29
        Me.LayoutControlDocument.Text = "LayoutControl1"
        '
        'cmdAssignDoc
        '
        Me.cmdAssignDoc.Location = New System.Drawing.Point(514, 216)
        Me.cmdAssignDoc.Name = "cmdAssignDoc"
        Me.cmdAssignDoc.Size = New System.Drawing.Size(50, 22)
        Me.cmdAssignDoc.StyleController = Me.LayoutControlDocument
        Me.cmdAssignDoc.TabIndex = 29
        Me.cmdAssignDoc.Text = "<<"
        '
        'cmdRemovedoc
        '
        Me.cmdRemovedoc.Location = New System.Drawing.Point(514, 249)
        Me.cmdRemovedoc.Name = "cmdRemovedoc"
        Me.cmdRemovedoc.Size = New System.Drawing.Size(50, 22)
        Me.cmdRemovedoc.StyleController = Me.LayoutControlDocument
        Me.cmdRemovedoc.TabIndex = 28
        Me.cmdRemovedoc.Text = ">>"
        '
        'GridCtrlDoc
        '
        Me.GridCtrlDoc.Location = New System.Drawing.Point(8, 26)
        Me.GridCtrlDoc.LookAndFeel.SkinName = "Money Twins"
        Me.GridCtrlDoc.MainView = Me.GridViewDoc
        Me.GridCtrlDoc.Name = "GridCtrlDoc"
        Me.GridCtrlDoc.Size = New System.Drawing.Size(495, 507)
        Me.GridCtrlDoc.TabIndex = 0
        Me.GridCtrlDoc.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDoc})
        '
        'GridViewDoc
        '
        Me.GridViewDoc.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDoc.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDoc.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewDoc.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewDoc.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewDoc.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDoc.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDoc.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDoc.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewDoc.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewDoc.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDoc.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDoc.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDoc.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDoc.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDoc.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDoc.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewDoc.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewDoc.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewDoc.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDoc.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewDoc.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDoc.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDoc.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewDoc.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewDoc.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDoc.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDoc.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDoc.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewDoc.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDoc.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewDoc.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDoc.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDoc.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDoc.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewDoc.Appearance.Row.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.Row.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewDoc.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDoc.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewDoc.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewDoc.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDoc.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewDoc.GridControl = Me.GridCtrlDoc
        Me.GridViewDoc.Name = "GridViewDoc"
        Me.GridViewDoc.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewDoc.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewDoc.PaintStyleName = "Office2003"
        '
        'cmdCopy
        '
        Me.cmdCopy.Location = New System.Drawing.Point(211, 541)
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(89, 24)
        Me.cmdCopy.StyleController = Me.LayoutControlDocument
        Me.cmdCopy.TabIndex = 25
        Me.cmdCopy.Text = "Copy"
        '
        'cmdPreview
        '
        Me.cmdPreview.Location = New System.Drawing.Point(411, 541)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(89, 24)
        Me.cmdPreview.StyleController = Me.LayoutControlDocument
        Me.cmdPreview.TabIndex = 26
        Me.cmdPreview.Text = "Preview"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(311, 541)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(89, 24)
        Me.cmdRemove.StyleController = Me.LayoutControlDocument
        Me.cmdRemove.TabIndex = 24
        Me.cmdRemove.Text = "Remove"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(743, 541)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.StyleController = Me.LayoutControlDocument
        Me.cmdSave.TabIndex = 27
        Me.cmdSave.Text = "Save"
        '
        'cmdModify
        '
        Me.cmdModify.Location = New System.Drawing.Point(111, 541)
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.Size = New System.Drawing.Size(89, 24)
        Me.cmdModify.StyleController = Me.LayoutControlDocument
        Me.cmdModify.TabIndex = 23
        Me.cmdModify.Text = "Modify"
        '
        'GridCtrlDefault
        '
        Me.GridCtrlDefault.Location = New System.Drawing.Point(575, 26)
        Me.GridCtrlDefault.LookAndFeel.SkinName = "Money Twins"
        Me.GridCtrlDefault.MainView = Me.GridViewDefault
        Me.GridCtrlDefault.Name = "GridCtrlDefault"
        Me.GridCtrlDefault.Size = New System.Drawing.Size(360, 507)
        Me.GridCtrlDefault.TabIndex = 0
        Me.GridCtrlDefault.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDefault})
        '
        'GridViewDefault
        '
        Me.GridViewDefault.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDefault.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDefault.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewDefault.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewDefault.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewDefault.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDefault.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDefault.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDefault.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewDefault.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewDefault.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDefault.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDefault.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDefault.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDefault.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDefault.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDefault.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewDefault.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewDefault.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewDefault.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDefault.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewDefault.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDefault.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDefault.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewDefault.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewDefault.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDefault.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDefault.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDefault.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewDefault.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDefault.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewDefault.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDefault.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDefault.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDefault.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewDefault.Appearance.Row.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.Row.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewDefault.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDefault.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewDefault.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewDefault.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDefault.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewDefault.GridControl = Me.GridCtrlDefault
        Me.GridViewDefault.Name = "GridViewDefault"
        Me.GridViewDefault.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewDefault.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewDefault.PaintStyleName = "Office2003"
        '
        'cmdNew
        '
        Me.cmdNew.Location = New System.Drawing.Point(11, 541)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(89, 24)
        Me.cmdNew.StyleController = Me.LayoutControlDocument
        Me.cmdNew.TabIndex = 22
        Me.cmdNew.Text = "New"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(843, 541)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.StyleController = Me.LayoutControlDocument
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Close"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlGroup2, Me.LayoutControlItem11, Me.LayoutControlItem10, Me.EmptySpaceItem1, Me.EmptySpaceItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(942, 575)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "fdfddfd"
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem4, Me.EmptySpaceItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(567, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(371, 571)
        Me.LayoutControlGroup3.Text = "List Report"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GridCtrlDefault
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(365, 512)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdSave
        Me.LayoutControlItem4.ControlAlignment = System.Drawing.ContentAlignment.TopRight
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(165, 512)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 512)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(165, 35)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdClose
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(265, 512)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "adfdfdff"
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem5, Me.LayoutControlItem9})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(506, 571)
        Me.LayoutControlGroup2.Text = "Document Report"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GridCtrlDoc
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(500, 512)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Right
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdNew
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 512)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem4"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdModify
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(100, 512)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem5"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdRemove
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(300, 512)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem6"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdPreview
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(400, 512)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem7"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdCopy
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(200, 512)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem8"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdAssignDoc
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(506, 208)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(61, 33)
        Me.LayoutControlItem11.Text = "LayoutControlItem7"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdRemovedoc
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(506, 241)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(61, 33)
        Me.LayoutControlItem10.Text = "LayoutControlItem8"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(506, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(61, 208)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(506, 274)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(61, 297)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Money Twins"
        '
        'XtraFrmRptDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 575)
        Me.Controls.Add(Me.LayoutControlDocument)
        Me.Name = "XtraFrmRptDesign"
        Me.Text = "Report Design"
        CType(Me.LayoutControlDocument, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlDocument.ResumeLayout(False)
        CType(Me.GridCtrlDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridCtrlDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

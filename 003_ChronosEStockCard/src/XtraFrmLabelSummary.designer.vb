<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmLabelSummary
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmLabelSummary))
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlLabelSummary = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdAssignLabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemovePrintingLabel = New DevExpress.XtraEditors.SimpleButton()
        Me.GridCtrlActiveLabel = New DevExpress.XtraGrid.GridControl()
        Me.GridViewActiveLabel = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdCopyLabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPreviewLbl = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdEditLabel = New DevExpress.XtraEditors.SimpleButton()
        Me.gridctrloperationLabel = New DevExpress.XtraGrid.GridControl()
        Me.GridViewOperationLabel = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdAddlabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRemoveLabel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LabelPreviewDialog = New System.Windows.Forms.PrintPreviewDialog()
        CType(Me.LayoutControlLabelSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlLabelSummary.SuspendLayout()
        CType(Me.GridCtrlActiveLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewActiveLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridctrloperationLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewOperationLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(848, 546)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 22)
        Me.cmdSave.StyleController = Me.LayoutControlLabelSummary
        Me.cmdSave.TabIndex = 27
        Me.cmdSave.Text = "Save"
        '
        'LayoutControlLabelSummary
        '
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdAssignLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdRemovePrintingLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.GridCtrlActiveLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdCopyLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdPreviewLbl)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdSave)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdEditLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.gridctrloperationLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdAddlabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdRemoveLabel)
        Me.LayoutControlLabelSummary.Controls.Add(Me.cmdClose)
        Me.LayoutControlLabelSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlLabelSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlLabelSummary.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlLabelSummary.LookAndFeel.SkinName = "Chronos-Look"
        Me.LayoutControlLabelSummary.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlLabelSummary.Name = "LayoutControlLabelSummary"
        Me.LayoutControlLabelSummary.Root = Me.LayoutControlGroup1
        Me.LayoutControlLabelSummary.Size = New System.Drawing.Size(942, 575)
        Me.LayoutControlLabelSummary.TabIndex = 28
        Me.LayoutControlLabelSummary.Text = "LayoutControl1"
        '
        'cmdAssignLabel
        '
        Me.cmdAssignLabel.Location = New System.Drawing.Point(454, 204)
        Me.cmdAssignLabel.Name = "cmdAssignLabel"
        Me.cmdAssignLabel.Size = New System.Drawing.Size(29, 22)
        Me.cmdAssignLabel.StyleController = Me.LayoutControlLabelSummary
        Me.cmdAssignLabel.TabIndex = 29
        Me.cmdAssignLabel.Text = ">>"
        '
        'cmdRemovePrintingLabel
        '
        Me.cmdRemovePrintingLabel.Location = New System.Drawing.Point(454, 237)
        Me.cmdRemovePrintingLabel.Name = "cmdRemovePrintingLabel"
        Me.cmdRemovePrintingLabel.Size = New System.Drawing.Size(29, 22)
        Me.cmdRemovePrintingLabel.StyleController = Me.LayoutControlLabelSummary
        Me.cmdRemovePrintingLabel.TabIndex = 28
        Me.cmdRemovePrintingLabel.Text = "<<"
        '
        'GridCtrlActiveLabel
        '
        Me.GridCtrlActiveLabel.EmbeddedNavigator.Name = ""
        Me.GridCtrlActiveLabel.Location = New System.Drawing.Point(8, 26)
        Me.GridCtrlActiveLabel.LookAndFeel.SkinName = "Chronos-Look"
        Me.GridCtrlActiveLabel.MainView = Me.GridViewActiveLabel
        Me.GridCtrlActiveLabel.Name = "GridCtrlActiveLabel"
        Me.GridCtrlActiveLabel.Size = New System.Drawing.Size(435, 509)
        Me.GridCtrlActiveLabel.TabIndex = 0
        Me.GridCtrlActiveLabel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewActiveLabel})
        '
        'GridViewActiveLabel
        '
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewActiveLabel.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewActiveLabel.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewActiveLabel.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewActiveLabel.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewActiveLabel.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewActiveLabel.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewActiveLabel.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewActiveLabel.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewActiveLabel.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewActiveLabel.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewActiveLabel.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewActiveLabel.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewActiveLabel.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewActiveLabel.Appearance.Row.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.Row.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewActiveLabel.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewActiveLabel.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewActiveLabel.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewActiveLabel.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewActiveLabel.GridControl = Me.GridCtrlActiveLabel
        Me.GridViewActiveLabel.Name = "GridViewActiveLabel"
        Me.GridViewActiveLabel.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewActiveLabel.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewActiveLabel.PaintStyleName = "UltraFlat"
        '
        'cmdCopyLabel
        '
        Me.cmdCopyLabel.Location = New System.Drawing.Point(88, 546)
        Me.cmdCopyLabel.Name = "cmdCopyLabel"
        Me.cmdCopyLabel.Size = New System.Drawing.Size(78, 22)
        Me.cmdCopyLabel.StyleController = Me.LayoutControlLabelSummary
        Me.cmdCopyLabel.TabIndex = 25
        Me.cmdCopyLabel.Text = "Duplicate"
        '
        'cmdPreviewLbl
        '
        Me.cmdPreviewLbl.Location = New System.Drawing.Point(360, 546)
        Me.cmdPreviewLbl.Name = "cmdPreviewLbl"
        Me.cmdPreviewLbl.Size = New System.Drawing.Size(91, 22)
        Me.cmdPreviewLbl.StyleController = Me.LayoutControlLabelSummary
        Me.cmdPreviewLbl.TabIndex = 26
        Me.cmdPreviewLbl.Text = "Preview Label"
        '
        'cmdEditLabel
        '
        Me.cmdEditLabel.Location = New System.Drawing.Point(177, 546)
        Me.cmdEditLabel.Name = "cmdEditLabel"
        Me.cmdEditLabel.Size = New System.Drawing.Size(81, 22)
        Me.cmdEditLabel.StyleController = Me.LayoutControlLabelSummary
        Me.cmdEditLabel.TabIndex = 23
        Me.cmdEditLabel.Text = "Edit Label"
        '
        'gridctrloperationLabel
        '
        Me.gridctrloperationLabel.EmbeddedNavigator.Name = ""
        Me.gridctrloperationLabel.Location = New System.Drawing.Point(494, 26)
        Me.gridctrloperationLabel.LookAndFeel.SkinName = "Chronos-Look"
        Me.gridctrloperationLabel.MainView = Me.GridViewOperationLabel
        Me.gridctrloperationLabel.Name = "gridctrloperationLabel"
        Me.gridctrloperationLabel.Size = New System.Drawing.Size(441, 509)
        Me.gridctrloperationLabel.TabIndex = 0
        Me.gridctrloperationLabel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewOperationLabel})
        '
        'GridViewOperationLabel
        '
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewOperationLabel.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewOperationLabel.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewOperationLabel.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewOperationLabel.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewOperationLabel.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewOperationLabel.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewOperationLabel.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewOperationLabel.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewOperationLabel.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewOperationLabel.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewOperationLabel.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewOperationLabel.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewOperationLabel.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewOperationLabel.Appearance.Row.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.Row.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewOperationLabel.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewOperationLabel.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewOperationLabel.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewOperationLabel.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewOperationLabel.GridControl = Me.gridctrloperationLabel
        Me.GridViewOperationLabel.Name = "GridViewOperationLabel"
        Me.GridViewOperationLabel.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewOperationLabel.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewOperationLabel.PaintStyleName = "UltraFlat"
        '
        'cmdAddlabel
        '
        Me.cmdAddlabel.Location = New System.Drawing.Point(8, 546)
        Me.cmdAddlabel.Name = "cmdAddlabel"
        Me.cmdAddlabel.Size = New System.Drawing.Size(69, 22)
        Me.cmdAddlabel.StyleController = Me.LayoutControlLabelSummary
        Me.cmdAddlabel.TabIndex = 22
        Me.cmdAddlabel.Text = "New Label"
        '
        'cmdRemoveLabel
        '
        Me.cmdRemoveLabel.Location = New System.Drawing.Point(269, 546)
        Me.cmdRemoveLabel.Name = "cmdRemoveLabel"
        Me.cmdRemoveLabel.Size = New System.Drawing.Size(80, 22)
        Me.cmdRemoveLabel.StyleController = Me.LayoutControlLabelSummary
        Me.cmdRemoveLabel.TabIndex = 24
        Me.cmdRemoveLabel.Text = "Delete Label"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(749, 546)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(88, 22)
        Me.cmdClose.StyleController = Me.LayoutControlLabelSummary
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Close"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlGroup2, Me.LayoutControlItem11, Me.LayoutControlItem10, Me.EmptySpaceItem1, Me.EmptySpaceItem3, Me.LayoutControlItem6, Me.LayoutControlItem9, Me.LayoutControlItem5, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.EmptySpaceItem2, Me.LayoutControlItem7, Me.LayoutControlItem8})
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
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.ExpandButtonVisible = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(486, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(452, 538)
        Me.LayoutControlGroup3.Text = "Label List"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gridctrloperationLabel
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(446, 514)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.ExpandButtonVisible = True
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(446, 538)
        Me.LayoutControlGroup2.Text = "Label Summary"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GridCtrlActiveLabel
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(440, 514)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdAssignLabel
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(446, 196)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(40, 33)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdRemovePrintingLabel
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(446, 229)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(40, 33)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(446, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(40, 196)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(446, 262)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(40, 276)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdAddlabel
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 538)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(80, 33)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(80, 33)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(80, 33)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdCopyLabel
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(80, 538)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(89, 33)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(89, 33)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(89, 33)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdPreviewLbl
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(352, 538)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(102, 33)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(102, 33)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(102, 33)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdClose
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(741, 538)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(99, 33)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(99, 33)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(99, 33)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdSave
        Me.LayoutControlItem4.ControlAlignment = System.Drawing.ContentAlignment.TopRight
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(840, 538)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(98, 33)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(98, 33)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(98, 33)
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
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(454, 538)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(287, 33)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdEditLabel
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(169, 538)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(92, 33)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(92, 33)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(92, 33)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdRemoveLabel
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(261, 538)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(91, 33)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(91, 33)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(91, 33)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Chronos-Look"
        '
        'LabelPreviewDialog
        '
        Me.LabelPreviewDialog.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.LabelPreviewDialog.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.LabelPreviewDialog.ClientSize = New System.Drawing.Size(400, 300)
        Me.LabelPreviewDialog.Enabled = True
        Me.LabelPreviewDialog.Icon = CType(resources.GetObject("LabelPreviewDialog.Icon"), System.Drawing.Icon)
        Me.LabelPreviewDialog.Name = "LabelPreviewDialog"
        Me.LabelPreviewDialog.Visible = False
        '
        'XtraFrmLabelSummary
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 575)
        Me.Controls.Add(Me.LayoutControlLabelSummary)
        Me.LookAndFeel.SkinName = "Chronos-Look"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmLabelSummary"
        Me.Text = "Label Management"
        CType(Me.LayoutControlLabelSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlLabelSummary.ResumeLayout(False)
        CType(Me.GridCtrlActiveLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewActiveLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridctrloperationLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewOperationLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPreviewLbl As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCopyLabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemoveLabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdEditLabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAddlabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridCtrlActiveLabel As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewActiveLabel As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gridctrloperationLabel As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewOperationLabel As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlLabelSummary As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdRemovePrintingLabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAssignLabel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelPreviewDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
End Class

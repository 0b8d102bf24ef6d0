<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmAlertMessageViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmAlertMessageViewer))
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.tc = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.gcInv = New DevExpress.XtraGrid.GridControl()
        Me.gvInv = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.msg_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.alert_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.event_code = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.event_desc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_code = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_desc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.uom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_max_level = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_reorder_level = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_min_level = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.current_qty = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.trigger_datetime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.gcShelfLife = New DevExpress.XtraGrid.GridControl()
        Me.gvShelfLife = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcSelectShelfLife = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkSelectShelfLife = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.shlf_msg_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.gcItemReserve = New DevExpress.XtraGrid.GridControl()
        Me.gvItemReserve = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcSelectItemReserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkSelectItemReserve = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.tc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tc.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.gcInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.gcShelfLife, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvShelfLife, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectShelfLife, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.gcItemReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvItemReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectItemReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lycMain
        '
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycMain.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.LabelControl1)
        Me.lycMain.Controls.Add(Me.cmdDelete)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.tc)
        Me.lycMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Location = New System.Drawing.Point(0, 0)
        Me.lycMain.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.lycMain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup1
        Me.lycMain.Size = New System.Drawing.Size(872, 596)
        Me.lycMain.TabIndex = 0
        Me.lycMain.Text = "LayoutControl1"
        '
        'cmdShowCustForm
        '
        Me.cmdShowCustForm.Image = CType(resources.GetObject("cmdShowCustForm.Image"), System.Drawing.Image)
        Me.cmdShowCustForm.Location = New System.Drawing.Point(8, 565)
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Size = New System.Drawing.Size(29, 24)
        Me.cmdShowCustForm.StyleController = Me.lycMain
        Me.cmdShowCustForm.TabIndex = 2
        Me.cmdShowCustForm.TabStop = False
        Me.cmdShowCustForm.ToolTip = "Show/hide payment form"
        Me.cmdShowCustForm.ToolTipTitle = "Show"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(8, 541)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(196, 13)
        Me.LabelControl1.StyleController = Me.lycMain
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "LabelControl1"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(676, 565)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(89, 24)
        Me.cmdDelete.StyleController = Me.lycMain
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "Delete"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(776, 565)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.StyleController = Me.lycMain
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        '
        'tc
        '
        Me.tc.Location = New System.Drawing.Point(8, 26)
        Me.tc.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.tc.LookAndFeel.UseDefaultLookAndFeel = False
        Me.tc.Name = "tc"
        Me.tc.SelectedTabPage = Me.XtraTabPage1
        Me.tc.Size = New System.Drawing.Size(857, 504)
        Me.tc.TabIndex = 0
        Me.tc.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.gcInv)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(848, 474)
        Me.XtraTabPage1.Text = "Inventory Quantity"
        '
        'gcInv
        '
        Me.gcInv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcInv.Location = New System.Drawing.Point(0, 0)
        Me.gcInv.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.gcInv.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcInv.MainView = Me.gvInv
        Me.gcInv.Name = "gcInv"
        Me.gcInv.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkSelect})
        Me.gcInv.Size = New System.Drawing.Size(848, 474)
        Me.gcInv.TabIndex = 0
        Me.gcInv.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvInv})
        '
        'gvInv
        '
        Me.gvInv.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvInv.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvInv.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvInv.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvInv.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvInv.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvInv.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvInv.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvInv.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvInv.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvInv.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvInv.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvInv.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvInv.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvInv.Appearance.Empty.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.gvInv.Appearance.Empty.Options.UseBackColor = True
        Me.gvInv.Appearance.Empty.Options.UseBorderColor = True
        Me.gvInv.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvInv.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvInv.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvInv.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvInv.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvInv.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvInv.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvInv.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvInv.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvInv.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvInv.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvInv.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvInv.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvInv.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvInv.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvInv.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvInv.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvInv.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvInv.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvInv.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvInv.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvInv.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvInv.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvInv.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvInv.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvInv.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInv.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInv.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvInv.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvInv.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvInv.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInv.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInv.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvInv.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvInv.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvInv.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.gvInv.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gvInv.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.gvInv.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvInv.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.gvInv.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvInv.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvInv.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvInv.Appearance.GroupPanel.Options.UseFont = True
        Me.gvInv.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvInv.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInv.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvInv.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvInv.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvInv.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvInv.Appearance.GroupRow.Options.UseFont = True
        Me.gvInv.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvInv.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvInv.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvInv.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvInv.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvInv.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvInv.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvInv.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvInv.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvInv.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvInv.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvInv.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvInv.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvInv.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvInv.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.OddRow.Options.UseBackColor = True
        Me.gvInv.Appearance.OddRow.Options.UseForeColor = True
        Me.gvInv.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvInv.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvInv.Appearance.Preview.Options.UseBackColor = True
        Me.gvInv.Appearance.Preview.Options.UseForeColor = True
        Me.gvInv.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvInv.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvInv.Appearance.Row.Options.UseBackColor = True
        Me.gvInv.Appearance.Row.Options.UseForeColor = True
        Me.gvInv.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvInv.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvInv.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvInv.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvInv.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvInv.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvInv.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvInv.Appearance.VertLine.Options.UseBackColor = True
        Me.gvInv.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcSelect, Me.msg_id, Me.alert_id, Me.event_code, Me.event_desc, Me.item_code, Me.item_desc, Me.uom, Me.item_max_level, Me.item_reorder_level, Me.item_min_level, Me.current_qty, Me.trigger_datetime})
        Me.gvInv.GridControl = Me.gcInv
        Me.gvInv.GroupPanelText = "Drag a column header here to group by that column"
        Me.gvInv.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvInv.Name = "gvInv"
        Me.gvInv.OptionsSelection.MultiSelect = True
        Me.gvInv.OptionsView.ColumnAutoWidth = False
        Me.gvInv.OptionsView.EnableAppearanceEvenRow = True
        Me.gvInv.OptionsView.EnableAppearanceOddRow = True
        Me.gvInv.OptionsView.ShowAutoFilterRow = True
        Me.gvInv.PaintStyleName = "Office2003"
        Me.gvInv.SortInfo.AddRange(New DevExpress.XtraGrid.Columns.GridColumnSortInfo() {New DevExpress.XtraGrid.Columns.GridColumnSortInfo(Me.gcSelect, DevExpress.Data.ColumnSortOrder.Descending)})
        Me.gvInv.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'gcSelect
        '
        Me.gcSelect.Caption = "Select"
        Me.gcSelect.ColumnEdit = Me.chkSelect
        Me.gcSelect.FieldName = "fl_select"
        Me.gcSelect.Name = "gcSelect"
        Me.gcSelect.Visible = True
        Me.gcSelect.VisibleIndex = 0
        '
        'chkSelect
        '
        Me.chkSelect.AutoHeight = False
        Me.chkSelect.Caption = "Check"
        Me.chkSelect.Name = "chkSelect"
        '
        'msg_id
        '
        Me.msg_id.Caption = "Message ID"
        Me.msg_id.FieldName = "msg_id"
        Me.msg_id.Name = "msg_id"
        Me.msg_id.OptionsColumn.AllowEdit = False
        '
        'alert_id
        '
        Me.alert_id.Caption = "Alert ID"
        Me.alert_id.FieldName = "alert_id"
        Me.alert_id.Name = "alert_id"
        Me.alert_id.OptionsColumn.AllowEdit = False
        '
        'event_code
        '
        Me.event_code.Caption = "Event ID"
        Me.event_code.FieldName = "event_code"
        Me.event_code.Name = "event_code"
        Me.event_code.OptionsColumn.AllowEdit = False
        Me.event_code.Visible = True
        Me.event_code.VisibleIndex = 2
        Me.event_code.Width = 71
        '
        'event_desc
        '
        Me.event_desc.Caption = "Description"
        Me.event_desc.FieldName = "event_desc"
        Me.event_desc.Name = "event_desc"
        Me.event_desc.OptionsColumn.AllowEdit = False
        Me.event_desc.Visible = True
        Me.event_desc.VisibleIndex = 4
        Me.event_desc.Width = 190
        '
        'item_code
        '
        Me.item_code.Caption = "Item ID"
        Me.item_code.FieldName = "item_code"
        Me.item_code.Name = "item_code"
        Me.item_code.OptionsColumn.AllowEdit = False
        Me.item_code.Visible = True
        Me.item_code.VisibleIndex = 6
        Me.item_code.Width = 93
        '
        'item_desc
        '
        Me.item_desc.Caption = "Description"
        Me.item_desc.FieldName = "item_desc"
        Me.item_desc.Name = "item_desc"
        Me.item_desc.OptionsColumn.AllowEdit = False
        Me.item_desc.Visible = True
        Me.item_desc.VisibleIndex = 8
        Me.item_desc.Width = 183
        '
        'uom
        '
        Me.uom.Caption = "UOM"
        Me.uom.FieldName = "uom"
        Me.uom.Name = "uom"
        Me.uom.OptionsColumn.AllowEdit = False
        Me.uom.Visible = True
        Me.uom.VisibleIndex = 9
        Me.uom.Width = 54
        '
        'item_max_level
        '
        Me.item_max_level.Caption = "Item Max Quantity"
        Me.item_max_level.FieldName = "item_max_level"
        Me.item_max_level.Name = "item_max_level"
        Me.item_max_level.OptionsColumn.AllowEdit = False
        Me.item_max_level.Visible = True
        Me.item_max_level.VisibleIndex = 10
        Me.item_max_level.Width = 72
        '
        'item_reorder_level
        '
        Me.item_reorder_level.Caption = "Item Reorder Level"
        Me.item_reorder_level.FieldName = "item_reorder_level"
        Me.item_reorder_level.Name = "item_reorder_level"
        Me.item_reorder_level.OptionsColumn.AllowEdit = False
        Me.item_reorder_level.Visible = True
        Me.item_reorder_level.VisibleIndex = 1
        Me.item_reorder_level.Width = 78
        '
        'item_min_level
        '
        Me.item_min_level.Caption = "Item Min Quantity"
        Me.item_min_level.FieldName = "item_min_level"
        Me.item_min_level.Name = "item_min_level"
        Me.item_min_level.OptionsColumn.AllowEdit = False
        Me.item_min_level.Visible = True
        Me.item_min_level.VisibleIndex = 3
        Me.item_min_level.Width = 68
        '
        'current_qty
        '
        Me.current_qty.Caption = "Inventory Quantity"
        Me.current_qty.FieldName = "current_qty"
        Me.current_qty.Name = "current_qty"
        Me.current_qty.OptionsColumn.AllowEdit = False
        Me.current_qty.Visible = True
        Me.current_qty.VisibleIndex = 5
        Me.current_qty.Width = 99
        '
        'trigger_datetime
        '
        Me.trigger_datetime.Caption = "Trigger Datetime"
        Me.trigger_datetime.FieldName = "trigger_datetime"
        Me.trigger_datetime.Name = "trigger_datetime"
        Me.trigger_datetime.OptionsColumn.AllowEdit = False
        Me.trigger_datetime.Visible = True
        Me.trigger_datetime.VisibleIndex = 7
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.gcShelfLife)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(848, 474)
        Me.XtraTabPage2.Text = "ShelfLife Expiry"
        '
        'gcShelfLife
        '
        Me.gcShelfLife.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcShelfLife.Location = New System.Drawing.Point(0, 0)
        Me.gcShelfLife.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.gcShelfLife.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcShelfLife.MainView = Me.gvShelfLife
        Me.gcShelfLife.Name = "gcShelfLife"
        Me.gcShelfLife.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkSelectShelfLife})
        Me.gcShelfLife.Size = New System.Drawing.Size(848, 474)
        Me.gcShelfLife.TabIndex = 0
        Me.gcShelfLife.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvShelfLife})
        '
        'gvShelfLife
        '
        Me.gvShelfLife.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvShelfLife.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvShelfLife.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvShelfLife.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvShelfLife.Appearance.Empty.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvShelfLife.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvShelfLife.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvShelfLife.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvShelfLife.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvShelfLife.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvShelfLife.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvShelfLife.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvShelfLife.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvShelfLife.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvShelfLife.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvShelfLife.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.gvShelfLife.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gvShelfLife.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.gvShelfLife.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvShelfLife.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvShelfLife.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.GroupPanel.Options.UseFont = True
        Me.gvShelfLife.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvShelfLife.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvShelfLife.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvShelfLife.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.GroupRow.Options.UseFont = True
        Me.gvShelfLife.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvShelfLife.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvShelfLife.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvShelfLife.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvShelfLife.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvShelfLife.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvShelfLife.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvShelfLife.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.OddRow.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.OddRow.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvShelfLife.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvShelfLife.Appearance.Preview.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.Preview.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvShelfLife.Appearance.Row.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.Row.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvShelfLife.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvShelfLife.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvShelfLife.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvShelfLife.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvShelfLife.Appearance.VertLine.Options.UseBackColor = True
        Me.gvShelfLife.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcSelectShelfLife, Me.shlf_msg_id, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn1, Me.GridColumn24})
        Me.gvShelfLife.GridControl = Me.gcShelfLife
        Me.gvShelfLife.GroupPanelText = "Drag a column header here to group by that column"
        Me.gvShelfLife.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvShelfLife.Name = "gvShelfLife"
        Me.gvShelfLife.OptionsSelection.MultiSelect = True
        Me.gvShelfLife.OptionsView.ColumnAutoWidth = False
        Me.gvShelfLife.OptionsView.EnableAppearanceEvenRow = True
        Me.gvShelfLife.OptionsView.EnableAppearanceOddRow = True
        Me.gvShelfLife.OptionsView.ShowAutoFilterRow = True
        Me.gvShelfLife.PaintStyleName = "Office2003"
        Me.gvShelfLife.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'gcSelectShelfLife
        '
        Me.gcSelectShelfLife.Caption = "Select"
        Me.gcSelectShelfLife.ColumnEdit = Me.chkSelectShelfLife
        Me.gcSelectShelfLife.FieldName = "fl_select"
        Me.gcSelectShelfLife.Name = "gcSelectShelfLife"
        Me.gcSelectShelfLife.Visible = True
        Me.gcSelectShelfLife.VisibleIndex = 0
        '
        'chkSelectShelfLife
        '
        Me.chkSelectShelfLife.AutoHeight = False
        Me.chkSelectShelfLife.Name = "chkSelectShelfLife"
        '
        'shlf_msg_id
        '
        Me.shlf_msg_id.Caption = "Message ID"
        Me.shlf_msg_id.FieldName = "msg_id"
        Me.shlf_msg_id.Name = "shlf_msg_id"
        Me.shlf_msg_id.OptionsColumn.AllowEdit = False
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Alert ID"
        Me.GridColumn2.FieldName = "alert_id"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Event ID"
        Me.GridColumn3.FieldName = "event_code"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Description"
        Me.GridColumn4.FieldName = "event_desc"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 169
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Item ID"
        Me.GridColumn5.FieldName = "item_code"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 82
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Description"
        Me.GridColumn6.FieldName = "item_desc"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 147
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "UOM"
        Me.GridColumn7.FieldName = "uom"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 5
        Me.GridColumn7.Width = 69
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Fifo"
        Me.GridColumn8.FieldName = "val_1"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 6
        Me.GridColumn8.Width = 65
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Item"
        Me.GridColumn9.FieldName = "item_code_1"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 7
        Me.GridColumn9.Width = 52
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "OnHand Quantity"
        Me.GridColumn10.FieldName = "current_qty"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 8
        Me.GridColumn10.Width = 78
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Band Adjustment"
        Me.GridColumn11.FieldName = "band_adj"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 9
        Me.GridColumn11.Width = 85
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Last Receive Date Time"
        Me.GridColumn1.FieldName = "last_in_datetime"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 10
        Me.GridColumn1.Width = 102
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Trigger DateTime"
        Me.GridColumn24.FieldName = "trigger_datetime"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.OptionsColumn.AllowEdit = False
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 11
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.gcItemReserve)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(848, 474)
        Me.XtraTabPage3.Text = "Item Reservation"
        '
        'gcItemReserve
        '
        Me.gcItemReserve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcItemReserve.Location = New System.Drawing.Point(0, 0)
        Me.gcItemReserve.LookAndFeel.SkinName = "Office 2007 Blue"
        Me.gcItemReserve.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcItemReserve.MainView = Me.gvItemReserve
        Me.gcItemReserve.Name = "gcItemReserve"
        Me.gcItemReserve.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkSelectItemReserve})
        Me.gcItemReserve.Size = New System.Drawing.Size(848, 474)
        Me.gcItemReserve.TabIndex = 0
        Me.gcItemReserve.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvItemReserve})
        '
        'gvItemReserve
        '
        Me.gvItemReserve.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItemReserve.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItemReserve.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvItemReserve.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvItemReserve.Appearance.Empty.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.gvItemReserve.Appearance.Empty.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.Empty.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItemReserve.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItemReserve.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvItemReserve.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvItemReserve.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvItemReserve.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItemReserve.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItemReserve.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItemReserve.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItemReserve.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItemReserve.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItemReserve.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.gvItemReserve.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gvItemReserve.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.gvItemReserve.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvItemReserve.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItemReserve.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.GroupPanel.Options.UseFont = True
        Me.gvItemReserve.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItemReserve.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItemReserve.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvItemReserve.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.GroupRow.Options.UseFont = True
        Me.gvItemReserve.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItemReserve.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemReserve.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItemReserve.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvItemReserve.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItemReserve.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvItemReserve.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvItemReserve.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.OddRow.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.OddRow.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvItemReserve.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvItemReserve.Appearance.Preview.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.Preview.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvItemReserve.Appearance.Row.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.Row.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvItemReserve.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvItemReserve.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvItemReserve.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvItemReserve.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvItemReserve.Appearance.VertLine.Options.UseBackColor = True
        Me.gvItemReserve.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.gcSelectItemReserve, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn25})
        Me.gvItemReserve.GridControl = Me.gcItemReserve
        Me.gvItemReserve.GroupPanelText = "Drag a column header here to group by that column"
        Me.gvItemReserve.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvItemReserve.Name = "gvItemReserve"
        Me.gvItemReserve.OptionsSelection.MultiSelect = True
        Me.gvItemReserve.OptionsView.ColumnAutoWidth = False
        Me.gvItemReserve.OptionsView.EnableAppearanceEvenRow = True
        Me.gvItemReserve.OptionsView.EnableAppearanceOddRow = True
        Me.gvItemReserve.OptionsView.ShowAutoFilterRow = True
        Me.gvItemReserve.PaintStyleName = "Office2003"
        Me.gvItemReserve.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'gcSelectItemReserve
        '
        Me.gcSelectItemReserve.Caption = "Select"
        Me.gcSelectItemReserve.ColumnEdit = Me.chkSelectItemReserve
        Me.gcSelectItemReserve.FieldName = "fl_select"
        Me.gcSelectItemReserve.Name = "gcSelectItemReserve"
        Me.gcSelectItemReserve.Visible = True
        Me.gcSelectItemReserve.VisibleIndex = 0
        '
        'chkSelectItemReserve
        '
        Me.chkSelectItemReserve.AutoHeight = False
        Me.chkSelectItemReserve.Name = "chkSelectItemReserve"
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Message ID"
        Me.GridColumn12.FieldName = "msg_id"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Alert ID"
        Me.GridColumn13.FieldName = "alert_id"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Event ID"
        Me.GridColumn14.FieldName = "event_code"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 1
        Me.GridColumn14.Width = 83
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Description"
        Me.GridColumn15.FieldName = "event_desc"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        Me.GridColumn15.Width = 147
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Whse ID"
        Me.GridColumn16.FieldName = "whse_code"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.OptionsColumn.AllowEdit = False
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 3
        Me.GridColumn16.Width = 71
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Whse Description"
        Me.GridColumn17.FieldName = "whse_desc"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.OptionsColumn.AllowEdit = False
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        Me.GridColumn17.Width = 150
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Item ID"
        Me.GridColumn18.FieldName = "item_code"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.OptionsColumn.AllowEdit = False
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 5
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Description"
        Me.GridColumn19.FieldName = "item_desc"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.OptionsColumn.AllowEdit = False
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 6
        Me.GridColumn19.Width = 70
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "UOM"
        Me.GridColumn20.FieldName = "uom"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.OptionsColumn.AllowEdit = False
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 7
        Me.GridColumn20.Width = 72
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Lock Quantity"
        Me.GridColumn21.FieldName = "lock_qty"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.OptionsColumn.AllowEdit = False
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 8
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Inventory Quantity"
        Me.GridColumn22.FieldName = "current_qty"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.OptionsColumn.AllowEdit = False
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 9
        Me.GridColumn22.Width = 89
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Whse Doc No"
        Me.GridColumn23.FieldName = "whse_doc_no"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.OptionsColumn.AllowEdit = False
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 10
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Trigger DateTime"
        Me.GridColumn25.FieldName = "trigger_datetime"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.OptionsColumn.AllowEdit = False
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 11
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(872, 596)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem1.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.tc
        Me.LayoutControlItem1.CustomizationFormText = "Message PopUp"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(868, 533)
        Me.LayoutControlItem1.Text = "Message PopUp"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(132, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdClose
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(768, 557)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdDelete
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(668, 557)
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
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.LabelControl1
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 533)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(868, 24)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdShowCustForm
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 557)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.ShowInCustomizationForm = False
        Me.LayoutControlItem6.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(40, 557)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(628, 35)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'XtraFrmAlertMessageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 596)
        Me.Controls.Add(Me.lycMain)
        Me.KeyPreview = True
        Me.Name = "XtraFrmAlertMessageViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alert Message"
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.tc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tc.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.gcInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.gcShelfLife, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvShelfLife, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectShelfLife, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.gcItemReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvItemReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectItemReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lycMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tc As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdDelete As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcInv As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvInv As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcShelfLife As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvShelfLife As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents gcItemReserve As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvItemReserve As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents msg_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents alert_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents event_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_code As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_desc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents uom As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_max_level As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_reorder_level As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents item_min_level As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents current_qty As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents event_desc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents shlf_msg_id As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn22 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn23 As DevExpress.XtraGrid.Columns.GridColumn
    Private WithEvents cmdShowCustForm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents trigger_datetime As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn24 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn25 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents chkSelectShelfLife As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents gcSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSelectShelfLife As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcSelectItemReserve As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkSelectItemReserve As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class

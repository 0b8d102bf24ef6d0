Partial Class XtraUserCtrlGeneralViewer
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlGeneralViewer))
        Me.cmdCopy = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.GridViewData = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridCtrlData = New DevExpress.XtraGrid.GridControl
        Me.cmdModify = New DevExpress.XtraEditors.SimpleButton
        Me.cmdNew = New DevExpress.XtraEditors.SimpleButton
        Me.grpCtrlData = New DevExpress.XtraEditors.GroupControl
        Me.XtraTabCtrlViewer = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPageActiveList = New DevExpress.XtraTab.XtraTabPage
        Me.XtraTabPageVoidList = New DevExpress.XtraTab.XtraTabPage
        Me.GrpCtrlVoidList = New DevExpress.XtraEditors.GroupControl
        Me.GridCtrlVoidItem = New DevExpress.XtraGrid.GridControl
        Me.GridViewVoidItemList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.XtraTabPageKIVList = New DevExpress.XtraTab.XtraTabPage
        Me.GridCtrlKIVItem = New DevExpress.XtraGrid.GridControl
        Me.GridViewKIVItemList = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdReuse = New DevExpress.XtraEditors.SimpleButton
        Me.btnCustomizeAddInfo = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdOpen = New DevExpress.XtraEditors.SimpleButton
        CType(Me.GridViewData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridCtrlData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCtrlData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlData.SuspendLayout()
        CType(Me.XtraTabCtrlViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabCtrlViewer.SuspendLayout()
        Me.XtraTabPageActiveList.SuspendLayout()
        Me.XtraTabPageVoidList.SuspendLayout()
        CType(Me.GrpCtrlVoidList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlVoidList.SuspendLayout()
        CType(Me.GridCtrlVoidItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewVoidItemList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageKIVList.SuspendLayout()
        CType(Me.GridCtrlKIVItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewKIVItemList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCopy
        '
        Me.cmdCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCopy.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.cmdCopy.Appearance.Options.UseForeColor = True
        Me.cmdCopy.Location = New System.Drawing.Point(322, 518)
        Me.cmdCopy.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdCopy.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(89, 23)
        Me.cmdCopy.TabIndex = 19
        Me.cmdCopy.Text = "Cop&y"
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.Location = New System.Drawing.Point(601, 518)
        Me.cmdPrint.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdPrint.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(89, 23)
        Me.cmdPrint.TabIndex = 18
        Me.cmdPrint.Text = "&Print"
        '
        'cmdVoid
        '
        Me.cmdVoid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVoid.Location = New System.Drawing.Point(508, 518)
        Me.cmdVoid.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdVoid.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Size = New System.Drawing.Size(89, 23)
        Me.cmdVoid.TabIndex = 16
        Me.cmdVoid.Text = "Void"
        '
        'GridViewData
        '
        Me.GridViewData.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewData.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewData.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewData.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewData.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewData.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewData.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewData.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewData.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewData.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewData.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewData.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.GridViewData.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewData.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewData.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewData.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewData.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewData.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewData.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewData.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewData.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewData.Appearance.FilterPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewData.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewData.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.FilterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewData.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewData.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewData.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewData.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewData.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewData.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewData.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewData.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewData.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewData.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewData.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewData.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewData.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewData.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewData.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewData.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewData.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewData.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewData.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewData.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewData.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewData.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewData.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewData.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewData.Appearance.GroupPanel.BorderColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.GroupPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewData.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewData.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewData.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewData.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewData.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewData.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewData.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewData.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewData.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewData.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewData.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewData.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewData.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewData.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewData.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewData.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewData.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewData.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewData.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewData.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewData.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewData.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewData.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewData.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewData.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewData.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewData.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewData.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewData.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewData.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewData.Appearance.Row.Options.UseBackColor = True
        Me.GridViewData.Appearance.Row.Options.UseForeColor = True
        Me.GridViewData.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewData.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewData.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewData.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewData.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewData.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewData.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewData.GridControl = Me.GridCtrlData
        Me.GridViewData.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewData.Name = "GridViewData"
        Me.GridViewData.OptionsBehavior.Editable = False
        Me.GridViewData.OptionsView.ColumnAutoWidth = False
        Me.GridViewData.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewData.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewData.OptionsView.ShowFooter = True
        Me.GridViewData.PaintStyleName = "Office2003"
        Me.GridViewData.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridCtrlData
        '
        Me.GridCtrlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlData.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlData.MainView = Me.GridViewData
        Me.GridCtrlData.Name = "GridCtrlData"
        Me.GridCtrlData.Size = New System.Drawing.Size(773, 466)
        Me.GridCtrlData.TabIndex = 0
        Me.GridCtrlData.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewData})
        '
        'cmdModify
        '
        Me.cmdModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdModify.Location = New System.Drawing.Point(229, 518)
        Me.cmdModify.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdModify.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.Size = New System.Drawing.Size(89, 23)
        Me.cmdModify.TabIndex = 14
        Me.cmdModify.Text = "&Modify"
        '
        'cmdNew
        '
        Me.cmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNew.Location = New System.Drawing.Point(136, 518)
        Me.cmdNew.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdNew.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(89, 23)
        Me.cmdNew.TabIndex = 13
        Me.cmdNew.Text = "&New"
        '
        'grpCtrlData
        '
        Me.grpCtrlData.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.grpCtrlData.Controls.Add(Me.GridCtrlData)
        Me.grpCtrlData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCtrlData.Location = New System.Drawing.Point(0, 0)
        Me.grpCtrlData.LookAndFeel.SkinName = "Office 2007 Dark Gray"
        Me.grpCtrlData.LookAndFeel.UseDefaultLookAndFeel = False
        Me.grpCtrlData.Name = "grpCtrlData"
        Me.grpCtrlData.Size = New System.Drawing.Size(773, 466)
        Me.grpCtrlData.TabIndex = 12
        Me.grpCtrlData.Text = "Active Items"
        '
        'XtraTabCtrlViewer
        '
        Me.XtraTabCtrlViewer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraTabCtrlViewer.Location = New System.Drawing.Point(3, 3)
        Me.XtraTabCtrlViewer.LookAndFeel.SkinName = "Office 2010 Black"
        Me.XtraTabCtrlViewer.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraTabCtrlViewer.Name = "XtraTabCtrlViewer"
        Me.XtraTabCtrlViewer.SelectedTabPage = Me.XtraTabPageActiveList
        Me.XtraTabCtrlViewer.Size = New System.Drawing.Size(782, 498)
        Me.XtraTabCtrlViewer.TabIndex = 20
        Me.XtraTabCtrlViewer.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageActiveList, Me.XtraTabPageVoidList, Me.XtraTabPageKIVList})
        '
        'XtraTabPageActiveList
        '
        Me.XtraTabPageActiveList.Controls.Add(Me.grpCtrlData)
        Me.XtraTabPageActiveList.Image = CType(resources.GetObject("XtraTabPageActiveList.Image"), System.Drawing.Image)
        Me.XtraTabPageActiveList.Name = "XtraTabPageActiveList"
        Me.XtraTabPageActiveList.Size = New System.Drawing.Size(773, 466)
        Me.XtraTabPageActiveList.Text = "Active Items"
        '
        'XtraTabPageVoidList
        '
        Me.XtraTabPageVoidList.Controls.Add(Me.GrpCtrlVoidList)
        Me.XtraTabPageVoidList.Image = CType(resources.GetObject("XtraTabPageVoidList.Image"), System.Drawing.Image)
        Me.XtraTabPageVoidList.Name = "XtraTabPageVoidList"
        Me.XtraTabPageVoidList.Size = New System.Drawing.Size(773, 466)
        Me.XtraTabPageVoidList.Text = "Void Items"
        '
        'GrpCtrlVoidList
        '
        Me.GrpCtrlVoidList.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GrpCtrlVoidList.Controls.Add(Me.GridCtrlVoidItem)
        Me.GrpCtrlVoidList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpCtrlVoidList.Location = New System.Drawing.Point(0, 0)
        Me.GrpCtrlVoidList.LookAndFeel.SkinName = "Office 2007 Dark Gray"
        Me.GrpCtrlVoidList.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlVoidList.Name = "GrpCtrlVoidList"
        Me.GrpCtrlVoidList.Size = New System.Drawing.Size(773, 466)
        Me.GrpCtrlVoidList.TabIndex = 13
        Me.GrpCtrlVoidList.Text = "Void Items"
        '
        'GridCtrlVoidItem
        '
        Me.GridCtrlVoidItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlVoidItem.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlVoidItem.MainView = Me.GridViewVoidItemList
        Me.GridCtrlVoidItem.Name = "GridCtrlVoidItem"
        Me.GridCtrlVoidItem.Size = New System.Drawing.Size(773, 466)
        Me.GridCtrlVoidItem.TabIndex = 0
        Me.GridCtrlVoidItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewVoidItemList})
        '
        'GridViewVoidItemList
        '
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewVoidItemList.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewVoidItemList.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.FilterPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewVoidItemList.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewVoidItemList.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.FilterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewVoidItemList.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewVoidItemList.Appearance.GroupPanel.BorderColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.GroupPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewVoidItemList.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewVoidItemList.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewVoidItemList.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewVoidItemList.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewVoidItemList.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewVoidItemList.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewVoidItemList.Appearance.Row.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.Row.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewVoidItemList.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewVoidItemList.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewVoidItemList.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewVoidItemList.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewVoidItemList.GridControl = Me.GridCtrlVoidItem
        Me.GridViewVoidItemList.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewVoidItemList.Name = "GridViewVoidItemList"
        Me.GridViewVoidItemList.OptionsBehavior.Editable = False
        Me.GridViewVoidItemList.OptionsView.ColumnAutoWidth = False
        Me.GridViewVoidItemList.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewVoidItemList.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewVoidItemList.PaintStyleName = "Office2003"
        Me.GridViewVoidItemList.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'XtraTabPageKIVList
        '
        Me.XtraTabPageKIVList.Controls.Add(Me.GridCtrlKIVItem)
        Me.XtraTabPageKIVList.Image = My.Resources.Resources.block_apps_16
        Me.XtraTabPageKIVList.Name = "XtraTabPageKIVList"
        Me.XtraTabPageKIVList.PageVisible = False
        Me.XtraTabPageKIVList.Size = New System.Drawing.Size(773, 466)
        Me.XtraTabPageKIVList.Text = "K.I.V Items"
        '
        'GridCtrlKIVItem
        '
        Me.GridCtrlKIVItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlKIVItem.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlKIVItem.MainView = Me.GridViewKIVItemList
        Me.GridCtrlKIVItem.Name = "GridCtrlKIVItem"
        Me.GridCtrlKIVItem.Size = New System.Drawing.Size(773, 466)
        Me.GridCtrlKIVItem.TabIndex = 1
        Me.GridCtrlKIVItem.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewKIVItemList})
        '
        'GridViewKIVItemList
        '
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewKIVItemList.Appearance.Empty.BackColor2 = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.Empty.BorderColor = System.Drawing.Color.AliceBlue
        Me.GridViewKIVItemList.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.Empty.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.FilterPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewKIVItemList.Appearance.FilterPanel.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewKIVItemList.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.FilterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.GridViewKIVItemList.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewKIVItemList.Appearance.GroupPanel.BorderColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.GroupPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridViewKIVItemList.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewKIVItemList.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewKIVItemList.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewKIVItemList.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewKIVItemList.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewKIVItemList.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewKIVItemList.Appearance.Row.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.Row.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewKIVItemList.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewKIVItemList.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewKIVItemList.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewKIVItemList.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewKIVItemList.GridControl = Me.GridCtrlKIVItem
        Me.GridViewKIVItemList.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewKIVItemList.Name = "GridViewKIVItemList"
        Me.GridViewKIVItemList.OptionsBehavior.Editable = False
        Me.GridViewKIVItemList.OptionsView.ColumnAutoWidth = False
        Me.GridViewKIVItemList.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewKIVItemList.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewKIVItemList.PaintStyleName = "Office2003"
        Me.GridViewKIVItemList.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'cmdReuse
        '
        Me.cmdReuse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdReuse.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.cmdReuse.Appearance.Options.UseForeColor = True
        Me.cmdReuse.Location = New System.Drawing.Point(415, 518)
        Me.cmdReuse.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdReuse.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdReuse.Name = "cmdReuse"
        Me.cmdReuse.Size = New System.Drawing.Size(89, 23)
        Me.cmdReuse.TabIndex = 21
        Me.cmdReuse.Text = "Reuse"
        '
        'btnCustomizeAddInfo
        '
        Me.btnCustomizeAddInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCustomizeAddInfo.Image = CType(resources.GetObject("btnCustomizeAddInfo.Image"), System.Drawing.Image)
        Me.btnCustomizeAddInfo.Location = New System.Drawing.Point(6, 518)
        Me.btnCustomizeAddInfo.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.btnCustomizeAddInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.btnCustomizeAddInfo.Name = "btnCustomizeAddInfo"
        Me.btnCustomizeAddInfo.Size = New System.Drawing.Size(28, 24)
        Me.btnCustomizeAddInfo.TabIndex = 22
        Me.btnCustomizeAddInfo.TabStop = False
        Me.btnCustomizeAddInfo.ToolTip = "Customize additional information for listing. You may choose to hide, display or " & _
            "change its order."
        Me.btnCustomizeAddInfo.ToolTipTitle = "Customize Columns"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(696, 518)
        Me.cmdClose.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 23)
        Me.cmdClose.TabIndex = 23
        Me.cmdClose.Text = "&Cancel"
        '
        'cmdOpen
        '
        Me.cmdOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOpen.Location = New System.Drawing.Point(40, 519)
        Me.cmdOpen.LookAndFeel.SkinName = "Office 2007 Silver"
        Me.cmdOpen.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.Size = New System.Drawing.Size(89, 23)
        Me.cmdOpen.TabIndex = 24
        Me.cmdOpen.Text = "&Open"
        Me.cmdOpen.Visible = False
        '
        'Appearance
        '
        Me.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.Appearance.BackColor2 = System.Drawing.Color.White
        Me.Appearance.BorderColor = System.Drawing.Color.AliceBlue
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseBorderColor = True
        '
        'XtraUserCtrlGeneralViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdOpen)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.btnCustomizeAddInfo)
        Me.Controls.Add(Me.cmdReuse)
        Me.Controls.Add(Me.XtraTabCtrlViewer)
        Me.Controls.Add(Me.cmdCopy)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdVoid)
        Me.Controls.Add(Me.cmdModify)
        Me.Controls.Add(Me.cmdNew)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraUserCtrlGeneralViewer"
        Me.Size = New System.Drawing.Size(788, 556)
        CType(Me.GridViewData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridCtrlData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCtrlData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlData.ResumeLayout(False)
        CType(Me.XtraTabCtrlViewer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabCtrlViewer.ResumeLayout(False)
        Me.XtraTabPageActiveList.ResumeLayout(False)
        Me.XtraTabPageVoidList.ResumeLayout(False)
        CType(Me.GrpCtrlVoidList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlVoidList.ResumeLayout(False)
        CType(Me.GridCtrlVoidItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewVoidItemList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageKIVList.ResumeLayout(False)
        CType(Me.GridCtrlKIVItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewKIVItemList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

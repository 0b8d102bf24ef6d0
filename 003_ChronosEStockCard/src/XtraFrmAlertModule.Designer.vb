Partial Class XtraFrmAlertModule
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmAlertModule))
        Me.dm = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.dpnl = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.lycSummary = New DevExpress.XtraLayout.LayoutControl()
        Me.lblNote = New DevExpress.XtraEditors.LabelControl()
        Me.cmdShowCustFormDP = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdDeleteEvent = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddAlert = New DevExpress.XtraEditors.SimpleButton()
        Me.gcAlertSum = New DevExpress.XtraGrid.GridControl()
        Me.gvAlertSum = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.check = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepCheck = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.alert_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.event_code = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.event_name = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.creator_user = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.update_datetime = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.gcAlertEmail = New DevExpress.XtraGrid.GridControl()
        Me.gvEmail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.user_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.email = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.gcItemDetails = New DevExpress.XtraGrid.GridControl()
        Me.gvItem = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.item_id = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_code = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_desc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.uom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_max_level = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_reorder_level = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_min_level = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.item_shelf_life = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdConfig = New DevExpress.XtraEditors.SimpleButton()
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton()
        Me.txtParameter = New DevExpress.XtraEditors.TextEdit()
        Me.lblEventDesc = New System.Windows.Forms.Label()
        Me.cmdAddItem = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddress = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lygItem = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lyItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lygEmail = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycAddItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lyEventDesc = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lyEmpty = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lyEventParameter = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycDeleteItem = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.dm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dpnl.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.lycSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycSummary.SuspendLayout()
        CType(Me.gcAlertSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAlertSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAlertEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcItemDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.txtParameter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lygItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lygEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycAddItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyEventDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyEmpty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyEventParameter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycDeleteItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dm
        '
        Me.dm.Controller = Me.BarAndDockingController1
        Me.dm.Form = Me
        Me.dm.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dpnl})
        Me.dm.TopZIndexControls.AddRange(New String() {"DevExpress.XtraNavBar.NavBarControl", "DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip"})
        '
        'dpnl
        '
        Me.dpnl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dpnl.Appearance.Options.UseFont = True
        Me.dpnl.BackColor = System.Drawing.Color.GhostWhite
        Me.dpnl.Controls.Add(Me.DockPanel1_Container)
        Me.dpnl.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dpnl.ID = New System.Guid("7cfe0b48-4f3c-4032-b3e4-00cb1dab7084")
        Me.dpnl.Location = New System.Drawing.Point(0, 0)
        Me.dpnl.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.dpnl.Name = "dpnl"
        Me.dpnl.Options.ShowCloseButton = False
        Me.dpnl.Size = New System.Drawing.Size(258, 782)
        Me.dpnl.Text = "Alert Summary"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.lycSummary)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(254, 756)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'lycSummary
        '
        Me.lycSummary.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycSummary.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycSummary.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycSummary.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycSummary.Controls.Add(Me.lblNote)
        Me.lycSummary.Controls.Add(Me.cmdShowCustFormDP)
        Me.lycSummary.Controls.Add(Me.cmdDeleteEvent)
        Me.lycSummary.Controls.Add(Me.cmdAddAlert)
        Me.lycSummary.Controls.Add(Me.gcAlertSum)
        Me.lycSummary.Cursor = System.Windows.Forms.Cursors.Default
        Me.lycSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycSummary.Location = New System.Drawing.Point(0, 0)
        Me.lycSummary.LookAndFeel.SkinName = "Blue"
        Me.lycSummary.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lycSummary.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.lycSummary.Name = "lycSummary"
        Me.lycSummary.Root = Me.LayoutControlGroup1
        Me.lycSummary.Size = New System.Drawing.Size(254, 756)
        Me.lycSummary.TabIndex = 22
        Me.lycSummary.Text = "LayoutControl1"
        '
        'lblNote
        '
        Me.lblNote.Appearance.BackColor = System.Drawing.Color.Red
        Me.lblNote.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblNote.Appearance.Options.UseBackColor = True
        Me.lblNote.Appearance.Options.UseFont = True
        Me.lblNote.Appearance.Options.UseForeColor = True
        Me.lblNote.Appearance.Options.UseTextOptions = True
        Me.lblNote.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblNote.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblNote.Location = New System.Drawing.Point(8, 8)
        Me.lblNote.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(239, 26)
        Me.lblNote.StyleController = Me.lycSummary
        Me.lblNote.TabIndex = 29
        Me.lblNote.Text = "* Power Alert will send an email if current date more than next alert date."
        '
        'cmdShowCustFormDP
        '
        Me.cmdShowCustFormDP.Image = CType(resources.GetObject("cmdShowCustFormDP.Image"), System.Drawing.Image)
        Me.cmdShowCustFormDP.Location = New System.Drawing.Point(5, 722)
        Me.cmdShowCustFormDP.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdShowCustFormDP.Name = "cmdShowCustFormDP"
        Me.cmdShowCustFormDP.Size = New System.Drawing.Size(35, 30)
        Me.cmdShowCustFormDP.StyleController = Me.lycSummary
        Me.cmdShowCustFormDP.TabIndex = 26
        Me.cmdShowCustFormDP.TabStop = False
        Me.cmdShowCustFormDP.ToolTip = "Customization Form"
        Me.cmdShowCustFormDP.ToolTipTitle = "Tips"
        '
        'cmdDeleteEvent
        '
        Me.cmdDeleteEvent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteEvent.Location = New System.Drawing.Point(57, 722)
        Me.cmdDeleteEvent.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdDeleteEvent.Name = "cmdDeleteEvent"
        Me.cmdDeleteEvent.Size = New System.Drawing.Size(100, 30)
        Me.cmdDeleteEvent.StyleController = Me.lycSummary
        Me.cmdDeleteEvent.TabIndex = 20
        Me.cmdDeleteEvent.Text = "Delete"
        Me.cmdDeleteEvent.ToolTip = "Delete Event Type/Alert"
        '
        'cmdAddAlert
        '
        Me.cmdAddAlert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddAlert.Location = New System.Drawing.Point(162, 722)
        Me.cmdAddAlert.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdAddAlert.Name = "cmdAddAlert"
        Me.cmdAddAlert.Size = New System.Drawing.Size(88, 30)
        Me.cmdAddAlert.StyleController = Me.lycSummary
        Me.cmdAddAlert.TabIndex = 19
        Me.cmdAddAlert.Text = "Add Alert"
        '
        'gcAlertSum
        '
        Me.gcAlertSum.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.gcAlertSum.Location = New System.Drawing.Point(8, 63)
        Me.gcAlertSum.LookAndFeel.SkinName = "Blue"
        Me.gcAlertSum.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcAlertSum.MainView = Me.gvAlertSum
        Me.gcAlertSum.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.gcAlertSum.Name = "gcAlertSum"
        Me.gcAlertSum.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepCheck})
        Me.gcAlertSum.Size = New System.Drawing.Size(239, 651)
        Me.gcAlertSum.TabIndex = 23
        Me.gcAlertSum.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvAlertSum})
        '
        'gvAlertSum
        '
        Me.gvAlertSum.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvAlertSum.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvAlertSum.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAlertSum.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvAlertSum.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvAlertSum.Appearance.Empty.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.gvAlertSum.Appearance.Empty.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.Empty.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvAlertSum.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAlertSum.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvAlertSum.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvAlertSum.Appearance.FixedLine.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvAlertSum.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.FixedLine.Options.UseFont = True
        Me.gvAlertSum.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvAlertSum.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvAlertSum.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAlertSum.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.GroupPanel.BackColor = System.Drawing.Color.MidnightBlue
        Me.gvAlertSum.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gvAlertSum.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvAlertSum.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvAlertSum.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.GroupRow.Options.UseFont = True
        Me.gvAlertSum.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvAlertSum.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvAlertSum.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvAlertSum.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvAlertSum.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvAlertSum.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvAlertSum.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvAlertSum.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.OddRow.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.OddRow.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvAlertSum.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvAlertSum.Appearance.Preview.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.Preview.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvAlertSum.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvAlertSum.Appearance.Row.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.Row.Options.UseFont = True
        Me.gvAlertSum.Appearance.Row.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvAlertSum.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvAlertSum.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvAlertSum.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvAlertSum.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvAlertSum.Appearance.VertLine.Options.UseBackColor = True
        Me.gvAlertSum.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.check, Me.alert_id, Me.event_code, Me.event_name, Me.creator_user, Me.update_datetime})
        Me.gvAlertSum.GridControl = Me.gcAlertSum
        Me.gvAlertSum.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvAlertSum.Name = "gvAlertSum"
        Me.gvAlertSum.OptionsSelection.MultiSelect = True
        Me.gvAlertSum.OptionsView.ColumnAutoWidth = False
        Me.gvAlertSum.OptionsView.EnableAppearanceEvenRow = True
        Me.gvAlertSum.OptionsView.EnableAppearanceOddRow = True
        Me.gvAlertSum.OptionsView.ShowGroupPanel = False
        Me.gvAlertSum.PaintStyleName = "Skin"
        Me.gvAlertSum.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'check
        '
        Me.check.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check.AppearanceCell.Options.UseFont = True
        Me.check.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check.AppearanceHeader.Options.UseFont = True
        Me.check.Caption = "  "
        Me.check.ColumnEdit = Me.RepCheck
        Me.check.FieldName = "Activate"
        Me.check.Name = "check"
        Me.check.ToolTip = "Delete Email"
        Me.check.Visible = True
        Me.check.VisibleIndex = 0
        Me.check.Width = 33
        '
        'RepCheck
        '
        Me.RepCheck.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepCheck.Appearance.Options.UseFont = True
        Me.RepCheck.AutoHeight = False
        Me.RepCheck.Name = "RepCheck"
        Me.RepCheck.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'alert_id
        '
        Me.alert_id.Caption = "Alert Id"
        Me.alert_id.FieldName = "alert_id"
        Me.alert_id.Name = "alert_id"
        Me.alert_id.OptionsColumn.AllowEdit = False
        Me.alert_id.Width = 62
        '
        'event_code
        '
        Me.event_code.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.event_code.AppearanceCell.Options.UseFont = True
        Me.event_code.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.event_code.Caption = "Event Code"
        Me.event_code.FieldName = "event_code"
        Me.event_code.Name = "event_code"
        Me.event_code.OptionsColumn.AllowEdit = False
        Me.event_code.Visible = True
        Me.event_code.VisibleIndex = 1
        Me.event_code.Width = 80
        '
        'event_name
        '
        Me.event_name.Caption = "Event Name"
        Me.event_name.FieldName = "event_name"
        Me.event_name.Name = "event_name"
        Me.event_name.OptionsColumn.AllowEdit = False
        Me.event_name.Visible = True
        Me.event_name.VisibleIndex = 2
        Me.event_name.Width = 103
        '
        'creator_user
        '
        Me.creator_user.Caption = "Creator User"
        Me.creator_user.FieldName = "creator_user"
        Me.creator_user.Name = "creator_user"
        Me.creator_user.OptionsColumn.AllowEdit = False
        Me.creator_user.Visible = True
        Me.creator_user.VisibleIndex = 3
        Me.creator_user.Width = 69
        '
        'update_datetime
        '
        Me.update_datetime.Caption = "Update Datetime"
        Me.update_datetime.FieldName = "update_datetime"
        Me.update_datetime.Name = "update_datetime"
        Me.update_datetime.OptionsColumn.AllowEdit = False
        Me.update_datetime.Visible = True
        Me.update_datetime.VisibleIndex = 4
        Me.update_datetime.Width = 122
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem1, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(254, 756)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdShowCustFormDP
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 717)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem5.ShowInCustomizationForm = False
        Me.LayoutControlItem5.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem1.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem1.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem1.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem1.Control = Me.gcAlertSum
        Me.LayoutControlItem1.CustomizationFormText = "Alert Summary"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 37)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(250, 680)
        Me.LayoutControlItem1.Text = "Alert Summary"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(136, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(40, 717)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(12, 35)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdDeleteEvent
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(52, 717)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(105, 35)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(105, 35)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(105, 35)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdAddAlert
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(157, 717)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(93, 35)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(93, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(93, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lblNote
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(250, 37)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'gcAlertEmail
        '
        Me.gcAlertEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAlertEmail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.gcAlertEmail.Location = New System.Drawing.Point(11, 412)
        Me.gcAlertEmail.LookAndFeel.SkinName = "The Asphalt World"
        Me.gcAlertEmail.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcAlertEmail.MainView = Me.gvEmail
        Me.gcAlertEmail.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.gcAlertEmail.Name = "gcAlertEmail"
        Me.gcAlertEmail.Size = New System.Drawing.Size(985, 325)
        Me.gcAlertEmail.TabIndex = 20
        Me.gcAlertEmail.UseEmbeddedNavigator = True
        Me.gcAlertEmail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvEmail})
        '
        'gvEmail
        '
        Me.gvEmail.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvEmail.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvEmail.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvEmail.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvEmail.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvEmail.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvEmail.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvEmail.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvEmail.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvEmail.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvEmail.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvEmail.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvEmail.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvEmail.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvEmail.Appearance.Empty.Options.UseBackColor = True
        Me.gvEmail.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvEmail.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvEmail.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvEmail.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvEmail.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvEmail.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvEmail.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvEmail.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvEmail.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvEmail.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvEmail.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvEmail.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvEmail.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvEmail.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvEmail.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvEmail.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvEmail.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvEmail.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvEmail.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvEmail.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvEmail.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvEmail.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvEmail.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvEmail.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvEmail.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvEmail.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvEmail.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvEmail.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvEmail.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvEmail.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvEmail.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvEmail.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvEmail.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gvEmail.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.gvEmail.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.gvEmail.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvEmail.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvEmail.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvEmail.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvEmail.Appearance.GroupPanel.Options.UseFont = True
        Me.gvEmail.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvEmail.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvEmail.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvEmail.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvEmail.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvEmail.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvEmail.Appearance.GroupRow.Options.UseFont = True
        Me.gvEmail.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvEmail.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvEmail.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvEmail.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvEmail.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvEmail.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvEmail.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvEmail.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvEmail.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvEmail.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvEmail.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvEmail.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvEmail.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvEmail.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.OddRow.Options.UseBackColor = True
        Me.gvEmail.Appearance.OddRow.Options.UseForeColor = True
        Me.gvEmail.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvEmail.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvEmail.Appearance.Preview.Options.UseBackColor = True
        Me.gvEmail.Appearance.Preview.Options.UseForeColor = True
        Me.gvEmail.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvEmail.Appearance.Row.Options.UseBackColor = True
        Me.gvEmail.Appearance.Row.Options.UseForeColor = True
        Me.gvEmail.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvEmail.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvEmail.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvEmail.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvEmail.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvEmail.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvEmail.Appearance.VertLine.Options.UseBackColor = True
        Me.gvEmail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.user_id, Me.email})
        Me.gvEmail.GridControl = Me.gcAlertEmail
        Me.gvEmail.GroupPanelText = "Drag a column header here to group by that column."
        Me.gvEmail.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvEmail.Name = "gvEmail"
        Me.gvEmail.OptionsNavigation.AutoFocusNewRow = True
        Me.gvEmail.OptionsNavigation.EnterMoveNextColumn = True
        Me.gvEmail.OptionsView.ColumnAutoWidth = False
        Me.gvEmail.OptionsView.EnableAppearanceEvenRow = True
        Me.gvEmail.OptionsView.EnableAppearanceOddRow = True
        Me.gvEmail.OptionsView.ShowGroupPanel = False
        Me.gvEmail.PaintStyleName = "Skin"
        Me.gvEmail.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'user_id
        '
        Me.user_id.Caption = "User Id"
        Me.user_id.FieldName = "userid"
        Me.user_id.Name = "user_id"
        Me.user_id.Visible = True
        Me.user_id.VisibleIndex = 0
        Me.user_id.Width = 90
        '
        'email
        '
        Me.email.Caption = "Email"
        Me.email.FieldName = "email"
        Me.email.Name = "email"
        Me.email.Visible = True
        Me.email.VisibleIndex = 1
        Me.email.Width = 150
        '
        'gcItemDetails
        '
        Me.gcItemDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcItemDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.gcItemDetails.Location = New System.Drawing.Point(11, 74)
        Me.gcItemDetails.LookAndFeel.SkinName = "Black"
        Me.gcItemDetails.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcItemDetails.MainView = Me.gvItem
        Me.gcItemDetails.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.gcItemDetails.Name = "gcItemDetails"
        Me.gcItemDetails.Size = New System.Drawing.Size(985, 303)
        Me.gcItemDetails.TabIndex = 19
        Me.gcItemDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvItem, Me.GridView3})
        '
        'gvItem
        '
        Me.gvItem.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItem.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvItem.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItem.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvItem.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvItem.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.gvItem.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvItem.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvItem.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvItem.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvItem.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItem.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvItem.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvItem.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvItem.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvItem.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvItem.Appearance.Empty.Options.UseBackColor = True
        Me.gvItem.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvItem.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvItem.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItem.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItem.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvItem.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvItem.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvItem.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvItem.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvItem.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvItem.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvItem.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvItem.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvItem.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvItem.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvItem.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvItem.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvItem.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvItem.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvItem.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvItem.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItem.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItem.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvItem.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvItem.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvItem.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItem.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItem.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvItem.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvItem.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvItem.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItem.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItem.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvItem.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvItem.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvItem.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.gvItem.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.gvItem.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.gvItem.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvItem.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItem.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvItem.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvItem.Appearance.GroupPanel.Options.UseFont = True
        Me.gvItem.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvItem.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItem.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvItem.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvItem.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvItem.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvItem.Appearance.GroupRow.Options.UseFont = True
        Me.gvItem.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvItem.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItem.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItem.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvItem.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvItem.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvItem.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvItem.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvItem.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvItem.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvItem.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvItem.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvItem.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvItem.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvItem.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.OddRow.Options.UseBackColor = True
        Me.gvItem.Appearance.OddRow.Options.UseForeColor = True
        Me.gvItem.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvItem.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvItem.Appearance.Preview.Options.UseBackColor = True
        Me.gvItem.Appearance.Preview.Options.UseForeColor = True
        Me.gvItem.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvItem.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvItem.Appearance.Row.Options.UseBackColor = True
        Me.gvItem.Appearance.Row.Options.UseForeColor = True
        Me.gvItem.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvItem.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvItem.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvItem.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvItem.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvItem.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvItem.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvItem.Appearance.VertLine.Options.UseBackColor = True
        Me.gvItem.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.item_id, Me.item_code, Me.item_desc, Me.uom, Me.item_max_level, Me.item_reorder_level, Me.item_min_level, Me.item_shelf_life})
        Me.gvItem.GridControl = Me.gcItemDetails
        Me.gvItem.GroupPanelText = "Drag a column header here to group by that column."
        Me.gvItem.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvItem.Name = "gvItem"
        Me.gvItem.OptionsBehavior.Editable = False
        Me.gvItem.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.gvItem.OptionsView.ColumnAutoWidth = False
        Me.gvItem.OptionsView.EnableAppearanceEvenRow = True
        Me.gvItem.OptionsView.EnableAppearanceOddRow = True
        Me.gvItem.OptionsView.ShowGroupPanel = False
        Me.gvItem.PaintStyleName = "Skin"
        Me.gvItem.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'item_id
        '
        Me.item_id.Caption = "Item Id"
        Me.item_id.FieldName = "item_id"
        Me.item_id.Name = "item_id"
        Me.item_id.Width = 62
        '
        'item_code
        '
        Me.item_code.Caption = "Item Code"
        Me.item_code.FieldName = "item_code"
        Me.item_code.Name = "item_code"
        Me.item_code.OptionsColumn.ReadOnly = True
        Me.item_code.Visible = True
        Me.item_code.VisibleIndex = 0
        Me.item_code.Width = 77
        '
        'item_desc
        '
        Me.item_desc.Caption = "Item Description"
        Me.item_desc.FieldName = "ENAME"
        Me.item_desc.Name = "item_desc"
        Me.item_desc.OptionsColumn.ReadOnly = True
        Me.item_desc.Visible = True
        Me.item_desc.VisibleIndex = 1
        Me.item_desc.Width = 113
        '
        'uom
        '
        Me.uom.Caption = "UOM"
        Me.uom.FieldName = "uom"
        Me.uom.Name = "uom"
        Me.uom.OptionsColumn.ReadOnly = True
        Me.uom.Visible = True
        Me.uom.VisibleIndex = 2
        Me.uom.Width = 44
        '
        'item_max_level
        '
        Me.item_max_level.Caption = "Item Max Level"
        Me.item_max_level.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.item_max_level.FieldName = "item_max_level"
        Me.item_max_level.Name = "item_max_level"
        Me.item_max_level.OptionsColumn.ReadOnly = True
        Me.item_max_level.Visible = True
        Me.item_max_level.VisibleIndex = 3
        '
        'item_reorder_level
        '
        Me.item_reorder_level.Caption = "Item Reorder Level"
        Me.item_reorder_level.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.item_reorder_level.FieldName = "item_reorder_level"
        Me.item_reorder_level.Name = "item_reorder_level"
        Me.item_reorder_level.OptionsColumn.ReadOnly = True
        Me.item_reorder_level.Visible = True
        Me.item_reorder_level.VisibleIndex = 4
        Me.item_reorder_level.Width = 97
        '
        'item_min_level
        '
        Me.item_min_level.Caption = "Item Min Level"
        Me.item_min_level.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.item_min_level.FieldName = "item_min_level"
        Me.item_min_level.Name = "item_min_level"
        Me.item_min_level.OptionsColumn.ReadOnly = True
        Me.item_min_level.Visible = True
        Me.item_min_level.VisibleIndex = 5
        Me.item_min_level.Width = 72
        '
        'item_shelf_life
        '
        Me.item_shelf_life.Caption = "Item Shelf Life"
        Me.item_shelf_life.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.item_shelf_life.FieldName = "item_shelf_life"
        Me.item_shelf_life.Name = "item_shelf_life"
        Me.item_shelf_life.OptionsColumn.ReadOnly = True
        Me.item_shelf_life.Visible = True
        Me.item_shelf_life.VisibleIndex = 6
        Me.item_shelf_life.Width = 108
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.gcItemDetails
        Me.GridView3.Name = "GridView3"
        '
        'cmdConfig
        '
        Me.cmdConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdConfig.Location = New System.Drawing.Point(131, 748)
        Me.cmdConfig.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdConfig.Name = "cmdConfig"
        Me.cmdConfig.Size = New System.Drawing.Size(177, 30)
        Me.cmdConfig.StyleController = Me.lycMain
        Me.cmdConfig.TabIndex = 17
        Me.cmdConfig.Text = "Configuration File"
        '
        'lycMain
        '
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycMain.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycMain.Controls.Add(Me.cmdDelete)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.txtParameter)
        Me.lycMain.Controls.Add(Me.lblEventDesc)
        Me.lycMain.Controls.Add(Me.cmdAddItem)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.cmdAddress)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.cmdConfig)
        Me.lycMain.Controls.Add(Me.gcAlertEmail)
        Me.lycMain.Controls.Add(Me.gcItemDetails)
        Me.lycMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.Location = New System.Drawing.Point(258, 0)
        Me.lycMain.LookAndFeel.SkinName = "Black"
        Me.lycMain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lycMain.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.LayoutControlGroup2
        Me.lycMain.Size = New System.Drawing.Size(1006, 782)
        Me.lycMain.TabIndex = 11
        Me.lycMain.Text = "LayoutControl1"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(619, 748)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(132, 30)
        Me.cmdDelete.StyleController = Me.lycMain
        Me.cmdDelete.TabIndex = 46
        Me.cmdDelete.Text = "Remove This Event"
        '
        'cmdShowCustForm
        '
        Me.cmdShowCustForm.Image = CType(resources.GetObject("cmdShowCustForm.Image"), System.Drawing.Image)
        Me.cmdShowCustForm.Location = New System.Drawing.Point(5, 748)
        Me.cmdShowCustForm.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Size = New System.Drawing.Size(34, 30)
        Me.cmdShowCustForm.StyleController = Me.lycMain
        Me.cmdShowCustForm.TabIndex = 45
        Me.cmdShowCustForm.TabStop = False
        Me.cmdShowCustForm.ToolTip = "Customization Form"
        Me.cmdShowCustForm.ToolTipTitle = "Tips"
        '
        'txtParameter
        '
        Me.txtParameter.EditValue = ""
        Me.txtParameter.Location = New System.Drawing.Point(356, 12)
        Me.txtParameter.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.txtParameter.Name = "txtParameter"
        Me.txtParameter.Properties.Appearance.BackColor = System.Drawing.SystemColors.Window
        Me.txtParameter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParameter.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtParameter.Properties.Appearance.Options.UseBackColor = True
        Me.txtParameter.Properties.Appearance.Options.UseFont = True
        Me.txtParameter.Properties.Appearance.Options.UseForeColor = True
        Me.txtParameter.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.txtParameter.Size = New System.Drawing.Size(529, 26)
        Me.txtParameter.StyleController = Me.lycMain
        Me.txtParameter.TabIndex = 44
        '
        'lblEventDesc
        '
        Me.lblEventDesc.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventDesc.ForeColor = System.Drawing.Color.Black
        Me.lblEventDesc.Location = New System.Drawing.Point(17, 12)
        Me.lblEventDesc.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.lblEventDesc.Name = "lblEventDesc"
        Me.lblEventDesc.Size = New System.Drawing.Size(318, 26)
        Me.lblEventDesc.TabIndex = 43
        '
        'cmdAddItem
        '
        Me.cmdAddItem.Location = New System.Drawing.Point(465, 748)
        Me.cmdAddItem.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.Size = New System.Drawing.Size(149, 30)
        Me.cmdAddItem.StyleController = Me.lycMain
        Me.cmdAddItem.TabIndex = 22
        Me.cmdAddItem.Text = "Add Item"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(870, 748)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(132, 30)
        Me.cmdClose.StyleController = Me.lycMain
        Me.cmdClose.TabIndex = 15
        Me.cmdClose.Text = "Close"
        '
        'cmdAddress
        '
        Me.cmdAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddress.Location = New System.Drawing.Point(313, 748)
        Me.cmdAddress.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdAddress.Name = "cmdAddress"
        Me.cmdAddress.Size = New System.Drawing.Size(147, 30)
        Me.cmdAddress.StyleController = Me.lycMain
        Me.cmdAddress.TabIndex = 16
        Me.cmdAddress.Text = "Address Book"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(756, 748)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(109, 30)
        Me.cmdSave.StyleController = Me.lycMain
        Me.cmdSave.TabIndex = 14
        Me.cmdSave.Text = "Save"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Root"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.lygItem, Me.lygEmail, Me.lycAddItem, Me.LayoutControlItem4, Me.LayoutControlGroup3, Me.lycDeleteItem, Me.LayoutControlItem11, Me.EmptySpaceItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1006, 782)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "Root"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdConfig
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(126, 743)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(55, 27)
        Me.LayoutControlItem9.Name = "LayoutControlItem1"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(182, 35)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem1"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdAddress
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(308, 743)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(55, 27)
        Me.LayoutControlItem10.Name = "LayoutControlItem2"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(152, 35)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "LayoutControlItem2"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cmdClose
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(865, 743)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(55, 27)
        Me.LayoutControlItem12.Name = "LayoutControlItem3"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(137, 35)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "LayoutControlItem3"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'lygItem
        '
        Me.lygItem.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lygItem.AppearanceGroup.Options.UseFont = True
        Me.lygItem.CustomizationFormText = "LayoutControlGroup2"
        Me.lygItem.ExpandButtonVisible = True
        Me.lygItem.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyItem})
        Me.lygItem.Location = New System.Drawing.Point(0, 45)
        Me.lygItem.Name = "lygItem"
        Me.lygItem.Size = New System.Drawing.Size(1002, 338)
        Me.lygItem.Text = "Item List"
        '
        'lyItem
        '
        Me.lyItem.Control = Me.gcItemDetails
        Me.lyItem.CustomizationFormText = "Item Details"
        Me.lyItem.Location = New System.Drawing.Point(0, 0)
        Me.lyItem.Name = "lyItem"
        Me.lyItem.Size = New System.Drawing.Size(996, 314)
        Me.lyItem.Text = "Item Details"
        Me.lyItem.TextLocation = DevExpress.Utils.Locations.Top
        Me.lyItem.TextSize = New System.Drawing.Size(0, 0)
        Me.lyItem.TextToControlDistance = 0
        Me.lyItem.TextVisible = False
        '
        'lygEmail
        '
        Me.lygEmail.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lygEmail.AppearanceGroup.Options.UseFont = True
        Me.lygEmail.CustomizationFormText = "LayoutControlGroup1"
        Me.lygEmail.ExpandButtonVisible = True
        Me.lygEmail.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.lygEmail.Location = New System.Drawing.Point(0, 383)
        Me.lygEmail.Name = "lygEmail"
        Me.lygEmail.Size = New System.Drawing.Size(1002, 360)
        Me.lygEmail.Text = "Email/SMS List"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.gcAlertEmail
        Me.LayoutControlItem8.CustomizationFormText = "Alert Email"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(996, 336)
        Me.LayoutControlItem8.Text = "Alert Email"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'lycAddItem
        '
        Me.lycAddItem.Control = Me.cmdAddItem
        Me.lycAddItem.CustomizationFormText = "LayoutControlItem4"
        Me.lycAddItem.Location = New System.Drawing.Point(460, 743)
        Me.lycAddItem.MinSize = New System.Drawing.Size(55, 27)
        Me.lycAddItem.Name = "lycAddItem"
        Me.lycAddItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.lycAddItem.Size = New System.Drawing.Size(154, 35)
        Me.lycAddItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycAddItem.Text = "LayoutControlItem4"
        Me.lycAddItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycAddItem.TextSize = New System.Drawing.Size(0, 0)
        Me.lycAddItem.TextToControlDistance = 0
        Me.lycAddItem.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdShowCustForm
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 743)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(39, 35)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(39, 35)
        Me.LayoutControlItem4.Name = "LayoutControlItem10"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem4.ShowInCustomizationForm = False
        Me.LayoutControlItem4.Size = New System.Drawing.Size(39, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem12"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lyEventDesc, Me.lyEmpty, Me.lyEventParameter})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1002, 45)
        Me.LayoutControlGroup3.Text = "Event Type and Parameter"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'lyEventDesc
        '
        Me.lyEventDesc.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lyEventDesc.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.lyEventDesc.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lyEventDesc.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.lyEventDesc.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.lyEventDesc.AppearanceItemCaption.Options.UseBackColor = True
        Me.lyEventDesc.AppearanceItemCaption.Options.UseFont = True
        Me.lyEventDesc.AppearanceItemCaption.Options.UseForeColor = True
        Me.lyEventDesc.Control = Me.lblEventDesc
        Me.lyEventDesc.CustomizationFormText = "Event Type Description"
        Me.lyEventDesc.Location = New System.Drawing.Point(0, 0)
        Me.lyEventDesc.MinSize = New System.Drawing.Size(36, 31)
        Me.lyEventDesc.Name = "lyEventDesc"
        Me.lyEventDesc.ShowInCustomizationForm = False
        Me.lyEventDesc.Size = New System.Drawing.Size(334, 37)
        Me.lyEventDesc.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lyEventDesc.Text = "Event Type Description"
        Me.lyEventDesc.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lyEventDesc.TextLocation = DevExpress.Utils.Locations.Left
        Me.lyEventDesc.TextSize = New System.Drawing.Size(5, 18)
        Me.lyEventDesc.TextToControlDistance = 0
        '
        'lyEmpty
        '
        Me.lyEmpty.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lyEmpty.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.lyEmpty.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lyEmpty.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.lyEmpty.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.lyEmpty.AppearanceItemCaption.Options.UseBackColor = True
        Me.lyEmpty.AppearanceItemCaption.Options.UseFont = True
        Me.lyEmpty.AppearanceItemCaption.Options.UseForeColor = True
        Me.lyEmpty.CustomizationFormText = "lyEmpty"
        Me.lyEmpty.Location = New System.Drawing.Point(884, 0)
        Me.lyEmpty.MaxSize = New System.Drawing.Size(110, 0)
        Me.lyEmpty.MinSize = New System.Drawing.Size(110, 30)
        Me.lyEmpty.Name = "lyEmpty"
        Me.lyEmpty.Size = New System.Drawing.Size(110, 37)
        Me.lyEmpty.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lyEmpty.Text = "lyEmpty"
        Me.lyEmpty.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lyEmpty.TextSize = New System.Drawing.Size(0, 0)
        Me.lyEmpty.TextVisible = True
        Me.lyEmpty.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'lyEventParameter
        '
        Me.lyEventParameter.AppearanceItemCaption.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lyEventParameter.AppearanceItemCaption.BackColor2 = System.Drawing.Color.AliceBlue
        Me.lyEventParameter.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lyEventParameter.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.lyEventParameter.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.lyEventParameter.AppearanceItemCaption.Options.UseBackColor = True
        Me.lyEventParameter.AppearanceItemCaption.Options.UseFont = True
        Me.lyEventParameter.AppearanceItemCaption.Options.UseForeColor = True
        Me.lyEventParameter.Control = Me.txtParameter
        Me.lyEventParameter.CustomizationFormText = "Parameter(s)"
        Me.lyEventParameter.Location = New System.Drawing.Point(334, 0)
        Me.lyEventParameter.Name = "lyEventParameter"
        Me.lyEventParameter.ShowInCustomizationForm = False
        Me.lyEventParameter.Size = New System.Drawing.Size(550, 37)
        Me.lyEventParameter.Text = "Parameter(s)"
        Me.lyEventParameter.TextLocation = DevExpress.Utils.Locations.Left
        Me.lyEventParameter.TextSize = New System.Drawing.Size(5, 18)
        '
        'lycDeleteItem
        '
        Me.lycDeleteItem.Control = Me.cmdDelete
        Me.lycDeleteItem.CustomizationFormText = "lycDeleteItem"
        Me.lycDeleteItem.Location = New System.Drawing.Point(614, 743)
        Me.lycDeleteItem.MinSize = New System.Drawing.Size(55, 27)
        Me.lycDeleteItem.Name = "lycDeleteItem"
        Me.lycDeleteItem.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.lycDeleteItem.Size = New System.Drawing.Size(137, 35)
        Me.lycDeleteItem.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycDeleteItem.Text = "lycDeleteItem"
        Me.lycDeleteItem.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycDeleteItem.TextSize = New System.Drawing.Size(0, 0)
        Me.lycDeleteItem.TextToControlDistance = 0
        Me.lycDeleteItem.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdSave
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(751, 743)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(55, 27)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(114, 35)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(39, 743)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(87, 35)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 544)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(389, 22)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'XtraFrmAlertModule
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 23.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 782)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.dpnl)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Margin = New System.Windows.Forms.Padding(7, 5, 7, 5)
        Me.Name = "XtraFrmAlertModule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alert Module"
        CType(Me.dm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dpnl.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.lycSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycSummary.ResumeLayout(False)
        CType(Me.gcAlertSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAlertSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAlertEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcItemDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.txtParameter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lygItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lygEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycAddItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyEventDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyEmpty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyEventParameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycDeleteItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

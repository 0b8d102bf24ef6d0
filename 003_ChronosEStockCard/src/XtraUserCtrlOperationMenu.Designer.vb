Partial Class XtraUserCtrlOperationMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlOperationMenu))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.UserCtrlLock = New Chronos.EStockCard.XtraUserCtrlImageButton
        Me.UserCtrlCycleCount = New Chronos.EStockCard.XtraUserCtrlImageButton
        Me.UserCtrlStockTransfer = New Chronos.EStockCard.XtraUserCtrlImageButton
        Me.lblLineC7 = New DevExpress.XtraEditors.LabelControl
        Me.cmdOUT = New System.Windows.Forms.Button
        Me.cmdUnlock = New DevExpress.XtraEditors.SimpleButton
        Me.cmdCycleCount = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLock = New DevExpress.XtraEditors.SimpleButton
        Me.lblLineC6 = New DevExpress.XtraEditors.LabelControl
        Me.cmdIN = New System.Windows.Forms.Button
        Me.cmdStockTrans = New DevExpress.XtraEditors.SimpleButton
        Me.lblLineC5 = New DevExpress.XtraEditors.LabelControl
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl
        Me.lblTitleLine = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC4 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC1 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC2 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC3 = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem19 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem20 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem21 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycUnconfirmedStockTransfer = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem22 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem23 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycUnconfirmedCycleCount = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycUnunlocked = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem25 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem26 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem27 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem24 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnconfirmedStockTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnconfirmedCycleCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnunlocked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'PanelControl1
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.LookAndFeel.SkinName = Global.Chronos.EStockCard.My.Resources.Resources.BaseColor
        Me.PanelControl1.Name = Global.Chronos.EStockCard.My.Resources.Resources.PanelControl1
        Me.PanelControl1.Size = New System.Drawing.Size(859, 529)
        Me.PanelControl1.TabIndex = 0
        'LayoutControl1
        Me.LayoutControl1.Controls.Add(Me.Label1)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlLock)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlCycleCount)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlStockTransfer)
        Me.LayoutControl1.Controls.Add(Me.lblLineC7)
        Me.LayoutControl1.Controls.Add(Me.cmdOUT)
        Me.LayoutControl1.Controls.Add(Me.cmdUnlock)
        Me.LayoutControl1.Controls.Add(Me.cmdCycleCount)
        Me.LayoutControl1.Controls.Add(Me.cmdLock)
        Me.LayoutControl1.Controls.Add(Me.lblLineC6)
        Me.LayoutControl1.Controls.Add(Me.cmdIN)
        Me.LayoutControl1.Controls.Add(Me.cmdStockTrans)
        Me.LayoutControl1.Controls.Add(Me.lblLineC5)
        Me.LayoutControl1.Controls.Add(Me.lblTitle)
        Me.LayoutControl1.Controls.Add(Me.lblTitleLine)
        Me.LayoutControl1.Controls.Add(Me.lblLineC4)
        Me.LayoutControl1.Controls.Add(Me.lblLineC1)
        Me.LayoutControl1.Controls.Add(Me.lblLineC2)
        Me.LayoutControl1.Controls.Add(Me.lblLineC3)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControl1
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(855, 525)
        Me.LayoutControl1.TabIndex = 147
        Me.LayoutControl1.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControl1_2
        'UserCtrlLock
        Me.UserCtrlLock.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlLock.ButtonImageText = Global.Chronos.EStockCard.My.Resources.Resources.FrmMenuLockAllLocation
        Me.UserCtrlLock.ButtonImageTextWrap = True
        Me.UserCtrlLock.Location = New System.Drawing.Point(638, 204)
        Me.UserCtrlLock.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlLock.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlLock.Name = Global.Chronos.EStockCard.My.Resources.Resources.Name27
        Me.UserCtrlLock.SetButtonImageImage = CType(resources.GetObject("UserCtrlLock.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlLock.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlLock.SetScreenOpen = Nothing
        Me.UserCtrlLock.Size = New System.Drawing.Size(209, 57)
        Me.UserCtrlLock.SQLStatementForRefresh = Global.Chronos.EStockCard.My.Resources.Resources.SQLStatementCountLock
        Me.UserCtrlLock.TabIndex = 149
        'UserCtrlCycleCount
        Me.UserCtrlCycleCount.ButtonImageText = Global.Chronos.EStockCard.My.Resources.Resources.FrmMenuCycleCount
        Me.UserCtrlCycleCount.ButtonImageTextWrap = True
        Me.UserCtrlCycleCount.Location = New System.Drawing.Point(638, 147)
        Me.UserCtrlCycleCount.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlCycleCount.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlCycleCount.Name = Global.Chronos.EStockCard.My.Resources.Resources.Name28
        Me.UserCtrlCycleCount.SetButtonImageImage = CType(resources.GetObject("UserCtrlCycleCount.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlCycleCount.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlCycleCount.SetScreenOpen = Nothing
        Me.UserCtrlCycleCount.Size = New System.Drawing.Size(209, 57)
        Me.UserCtrlCycleCount.SQLStatementForRefresh = Global.Chronos.EStockCard.My.Resources.Resources.SQLStatementCountUnconfirmedCycleCounItem
        Me.UserCtrlCycleCount.TabIndex = 148
        'UserCtrlStockTransfer
        Me.UserCtrlStockTransfer.ButtonImageText = Global.Chronos.EStockCard.My.Resources.Resources.FrmMenuStockTransferOrder
        Me.UserCtrlStockTransfer.ButtonImageTextWrap = True
        Me.UserCtrlStockTransfer.Location = New System.Drawing.Point(638, 90)
        Me.UserCtrlStockTransfer.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlStockTransfer.MinimumSize = New System.Drawing.Size(1, 1)
        Me.UserCtrlStockTransfer.Name = Global.Chronos.EStockCard.My.Resources.Resources.Name29
        Me.UserCtrlStockTransfer.SetButtonImageImage = CType(resources.GetObject("UserCtrlStockTransfer.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlStockTransfer.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlStockTransfer.SetScreenOpen = Nothing
        Me.UserCtrlStockTransfer.Size = New System.Drawing.Size(209, 57)
        Me.UserCtrlStockTransfer.SQLStatementForRefresh = Global.Chronos.EStockCard.My.Resources.Resources.SQLStatementCountUnconfirmedStockTransfer
        Me.UserCtrlStockTransfer.TabIndex = 147
        'lblLineC7
        Me.lblLineC7.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC7.Appearance.Options.UseBackColor = True
        Me.lblLineC7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC7.Location = New System.Drawing.Point(575, 196)
        Me.lblLineC7.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC7.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC7.Name = Global.Chronos.EStockCard.My.Resources.Resources.name30
        Me.lblLineC7.Size = New System.Drawing.Size(5, 122)
        Me.lblLineC7.StyleController = Me.LayoutControl1
        Me.lblLineC7.TabIndex = 146
        'cmdOUT
        Me.cmdOUT.BackColor = System.Drawing.Color.Transparent
        Me.cmdOUT.BackgroundImage = CType(resources.GetObject("cmdOUT.BackgroundImage"), System.Drawing.Image)
        Me.cmdOUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOUT.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.cmdOUT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdOUT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdOUT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOUT.Font = New System.Drawing.Font(Global.Chronos.EStockCard.My.Resources.Resources.MicrosoftSansSerif, 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOUT.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdOUT.Location = New System.Drawing.Point(525, 318)
        Me.cmdOUT.MaximumSize = New System.Drawing.Size(170, 180)
        Me.cmdOUT.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdOUT.Name = Global.Chronos.EStockCard.My.Resources.Resources.Name20
        Me.cmdOUT.Size = New System.Drawing.Size(98, 100)
        Me.cmdOUT.TabIndex = 136
        Me.cmdOUT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOUT.UseVisualStyleBackColor = False
        'cmdUnlock
        Me.cmdUnlock.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdUnlock.Appearance.Options.UseBackColor = True
        Me.cmdUnlock.Appearance.Options.UseTextOptions = True
        Me.cmdUnlock.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.cmdUnlock.Image = CType(resources.GetObject("cmdUnlock.Image"), System.Drawing.Image)
        Me.cmdUnlock.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdUnlock.Location = New System.Drawing.Point(418, 252)
        Me.cmdUnlock.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdUnlock.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdUnlock.Name = Global.Chronos.EStockCard.My.Resources.Resources.name31
        Me.cmdUnlock.Size = New System.Drawing.Size(79, 66)
        Me.cmdUnlock.StyleController = Me.LayoutControl1
        Me.cmdUnlock.TabIndex = 132
        Me.cmdUnlock.Text = Global.Chronos.EStockCard.My.Resources.Resources.Unlock
        'cmdCycleCount
        Me.cmdCycleCount.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdCycleCount.Appearance.Options.UseBackColor = True
        Me.cmdCycleCount.Appearance.Options.UseTextOptions = True
        Me.cmdCycleCount.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.cmdCycleCount.Image = CType(resources.GetObject("cmdCycleCount.Image"), System.Drawing.Image)
        Me.cmdCycleCount.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdCycleCount.Location = New System.Drawing.Point(191, 252)
        Me.cmdCycleCount.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdCycleCount.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdCycleCount.Name = Global.Chronos.EStockCard.My.Resources.Resources.name32
        Me.cmdCycleCount.Size = New System.Drawing.Size(79, 66)
        Me.cmdCycleCount.StyleController = Me.LayoutControl1
        Me.cmdCycleCount.TabIndex = 86
        Me.cmdCycleCount.Text = Global.Chronos.EStockCard.My.Resources.Resources.CycleCount
        'cmdLock
        Me.cmdLock.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdLock.Appearance.Options.UseBackColor = True
        Me.cmdLock.Appearance.Options.UseTextOptions = True
        Me.cmdLock.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.cmdLock.Image = CType(resources.GetObject("cmdLock.Image"), System.Drawing.Image)
        Me.cmdLock.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdLock.Location = New System.Drawing.Point(305, 252)
        Me.cmdLock.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdLock.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdLock.Name = Global.Chronos.EStockCard.My.Resources.Resources.name33
        Me.cmdLock.Size = New System.Drawing.Size(79, 66)
        Me.cmdLock.StyleController = Me.LayoutControl1
        Me.cmdLock.TabIndex = 133
        Me.cmdLock.Text = Global.Chronos.EStockCard.My.Resources.Resources.Lock
        'lblLineC6
        Me.lblLineC6.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC6.Appearance.Options.UseBackColor = True
        Me.lblLineC6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC6.Location = New System.Drawing.Point(460, 196)
        Me.lblLineC6.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC6.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC6.Name = Global.Chronos.EStockCard.My.Resources.Resources.name34
        Me.lblLineC6.Size = New System.Drawing.Size(5, 56)
        Me.lblLineC6.StyleController = Me.LayoutControl1
        Me.lblLineC6.TabIndex = 145
        'cmdIN
        Me.cmdIN.BackColor = System.Drawing.Color.Transparent
        Me.cmdIN.BackgroundImage = CType(resources.GetObject("cmdIN.BackgroundImage"), System.Drawing.Image)
        Me.cmdIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdIN.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.cmdIN.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.cmdIN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.cmdIN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIN.Font = New System.Drawing.Font(Global.Chronos.EStockCard.My.Resources.Resources.MicrosoftSansSerif, 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIN.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdIN.Location = New System.Drawing.Point(27, 54)
        Me.cmdIN.MaximumSize = New System.Drawing.Size(170, 180)
        Me.cmdIN.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdIN.Name = Global.Chronos.EStockCard.My.Resources.Resources.name19
        Me.cmdIN.Size = New System.Drawing.Size(99, 100)
        Me.cmdIN.TabIndex = 135
        Me.cmdIN.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdIN.UseVisualStyleBackColor = False
        'cmdStockTrans
        Me.cmdStockTrans.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdStockTrans.Appearance.Options.UseBackColor = True
        Me.cmdStockTrans.Appearance.Options.UseTextOptions = True
        Me.cmdStockTrans.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.cmdStockTrans.Image = CType(resources.GetObject("cmdStockTrans.Image"), System.Drawing.Image)
        Me.cmdStockTrans.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdStockTrans.Location = New System.Drawing.Point(74, 252)
        Me.cmdStockTrans.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdStockTrans.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdStockTrans.Name = Global.Chronos.EStockCard.My.Resources.Resources.name35
        Me.cmdStockTrans.Size = New System.Drawing.Size(79, 66)
        Me.cmdStockTrans.StyleController = Me.LayoutControl1
        Me.cmdStockTrans.TabIndex = 87
        Me.cmdStockTrans.Text = Global.Chronos.EStockCard.My.Resources.Resources.StockTransfer
        'lblLineC5
        Me.lblLineC5.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC5.Appearance.Options.UseBackColor = True
        Me.lblLineC5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC5.Location = New System.Drawing.Point(345, 196)
        Me.lblLineC5.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC5.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC5.Name = Global.Chronos.EStockCard.My.Resources.Resources.name36
        Me.lblLineC5.Size = New System.Drawing.Size(5, 56)
        Me.lblLineC5.StyleController = Me.LayoutControl1
        Me.lblLineC5.TabIndex = 144
        'lblTitle
        Me.lblTitle.Appearance.Font = New System.Drawing.Font(Global.Chronos.EStockCard.My.Resources.Resources.MicrosoftSansSerif, 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseForeColor = True
        Me.lblTitle.Location = New System.Drawing.Point(2, 2)
        Me.lblTitle.Name = Global.Chronos.EStockCard.My.Resources.Resources.name37
        Me.lblTitle.Size = New System.Drawing.Size(146, 35)
        Me.lblTitle.StyleController = Me.LayoutControl1
        Me.lblTitle.TabIndex = 130
        Me.lblTitle.Text = Global.Chronos.EStockCard.My.Resources.Resources.Operation
        'lblTitleLine
        Me.lblTitleLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleLine.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblTitleLine.Appearance.Options.UseBackColor = True
        Me.lblTitleLine.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblTitleLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitleLine.Location = New System.Drawing.Point(0, 39)
        Me.lblTitleLine.Name = Global.Chronos.EStockCard.My.Resources.Resources.name38
        Me.lblTitleLine.Size = New System.Drawing.Size(855, 5)
        Me.lblTitleLine.StyleController = Me.LayoutControl1
        Me.lblTitleLine.TabIndex = 131
        Me.lblTitleLine.Text = Global.Chronos.EStockCard.My.Resources.Resources.LabelControl3_2
        'lblLineC4
        Me.lblLineC4.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC4.Appearance.Options.UseBackColor = True
        Me.lblLineC4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC4.Location = New System.Drawing.Point(231, 196)
        Me.lblLineC4.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC4.Name = Global.Chronos.EStockCard.My.Resources.Resources.name39
        Me.lblLineC4.Size = New System.Drawing.Size(5, 56)
        Me.lblLineC4.StyleController = Me.LayoutControl1
        Me.lblLineC4.TabIndex = 141
        'lblLineC1
        Me.lblLineC1.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC1.Appearance.Options.UseBackColor = True
        Me.lblLineC1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC1.Location = New System.Drawing.Point(76, 154)
        Me.lblLineC1.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC1.Name = Global.Chronos.EStockCard.My.Resources.Resources.name40
        Me.lblLineC1.Size = New System.Drawing.Size(5, 37)
        Me.lblLineC1.StyleController = Me.LayoutControl1
        Me.lblLineC1.TabIndex = 137
        'lblLineC2
        Me.lblLineC2.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC2.Appearance.Options.UseBackColor = True
        Me.lblLineC2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC2.Location = New System.Drawing.Point(76, 191)
        Me.lblLineC2.MaximumSize = New System.Drawing.Size(982, 6)
        Me.lblLineC2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC2.Name = Global.Chronos.EStockCard.My.Resources.Resources.name41
        Me.lblLineC2.Size = New System.Drawing.Size(504, 5)
        Me.lblLineC2.StyleController = Me.LayoutControl1
        Me.lblLineC2.TabIndex = 138
        'lblLineC3
        Me.lblLineC3.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC3.Appearance.Options.UseBackColor = True
        Me.lblLineC3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblLineC3.Location = New System.Drawing.Point(113, 196)
        Me.lblLineC3.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC3.Name = Global.Chronos.EStockCard.My.Resources.Resources.name42
        Me.lblLineC3.Size = New System.Drawing.Size(5, 56)
        Me.lblLineC3.StyleController = Me.LayoutControl1
        Me.lblLineC3.TabIndex = 140
        'LayoutControlGroup1
        Me.LayoutControlGroup1.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlGroup1_2
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.EmptySpaceItem1, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem5, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem6, Me.EmptySpaceItem8, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem4, Me.LayoutControlItem9, Me.EmptySpaceItem9, Me.EmptySpaceItem11, Me.EmptySpaceItem10, Me.LayoutControlItem10, Me.EmptySpaceItem12, Me.LayoutControlItem11, Me.EmptySpaceItem13, Me.LayoutControlItem12, Me.EmptySpaceItem15, Me.LayoutControlItem13, Me.EmptySpaceItem16, Me.LayoutControlItem14, Me.EmptySpaceItem14, Me.LayoutControlItem15, Me.EmptySpaceItem19, Me.EmptySpaceItem20, Me.EmptySpaceItem18, Me.EmptySpaceItem21, Me.lycUnconfirmedStockTransfer, Me.EmptySpaceItem22, Me.EmptySpaceItem23, Me.lycUnconfirmedCycleCount, Me.lycUnunlocked, Me.EmptySpaceItem25, Me.EmptySpaceItem26, Me.EmptySpaceItem17, Me.EmptySpaceItem27, Me.LayoutControlItem16})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlGroup1_3
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(855, 525)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlGroup1_4
        Me.LayoutControlGroup1.TextVisible = False
        'LayoutControlItem1
        Me.LayoutControlItem1.Control = Me.lblTitle
        Me.LayoutControlItem1.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem1_2
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem1_3
        Me.LayoutControlItem1.Size = New System.Drawing.Size(855, 39)
        Me.LayoutControlItem1.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem1_4
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        'LayoutControlItem2
        Me.LayoutControlItem2.Control = Me.lblTitleLine
        Me.LayoutControlItem2.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem2_2
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 39)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(0, 6)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(14, 5)
        Me.LayoutControlItem2.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem2_3
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(855, 5)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem2_4
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        'EmptySpaceItem1
        Me.EmptySpaceItem1.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem1_2
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(126, 54)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(1016, 200)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem1.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem1_3
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(511, 100)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem1_4
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem3
        Me.LayoutControlItem3.Control = Me.cmdIN
        Me.LayoutControlItem3.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem3_2
        Me.LayoutControlItem3.Location = New System.Drawing.Point(27, 54)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(170, 180)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem3.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem3_3
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(99, 100)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem3_4
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        'EmptySpaceItem2
        Me.EmptySpaceItem2.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem2_2
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(81, 154)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(1126, 88)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem2.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem2_3
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(556, 37)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem2_4
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem3
        Me.EmptySpaceItem3.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem3_2
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(27, 154)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(80, 88)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem3.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem3_3
        Me.EmptySpaceItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(49, 37)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem3_4
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem4
        Me.LayoutControlItem4.Control = Me.lblLineC1
        Me.LayoutControlItem4.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem4_2
        Me.LayoutControlItem4.Location = New System.Drawing.Point(76, 154)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem4.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem4_3
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(5, 37)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem4_4
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        'LayoutControlItem5
        Me.LayoutControlItem5.Control = Me.lblLineC2
        Me.LayoutControlItem5.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem5_2
        Me.LayoutControlItem5.Location = New System.Drawing.Point(76, 191)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(808, 6)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem5.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem5_3
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(504, 5)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem5_4
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        'EmptySpaceItem5
        Me.EmptySpaceItem5.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem5_2
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(27, 191)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(80, 6)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem5.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem5_3
        Me.EmptySpaceItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(49, 5)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem5_4
        Me.EmptySpaceItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem6
        Me.EmptySpaceItem6.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem6_2
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(27, 196)
        Me.EmptySpaceItem6.MaxSize = New System.Drawing.Size(160, 118)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem6.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem6_3
        Me.EmptySpaceItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(86, 56)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem6_4
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem7
        Me.EmptySpaceItem7.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem7
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(465, 196)
        Me.EmptySpaceItem7.MaxSize = New System.Drawing.Size(88, 118)
        Me.EmptySpaceItem7.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem7.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem7_2
        Me.EmptySpaceItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(43, 56)
        Me.EmptySpaceItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem7.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem7_3
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem6
        Me.LayoutControlItem6.Control = Me.lblLineC3
        Me.LayoutControlItem6.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem6_2
        Me.LayoutControlItem6.Location = New System.Drawing.Point(113, 196)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem6.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem6_3
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(5, 56)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem6_4
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        'EmptySpaceItem8
        Me.EmptySpaceItem8.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem8
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(118, 196)
        Me.EmptySpaceItem8.MaxSize = New System.Drawing.Size(222, 118)
        Me.EmptySpaceItem8.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem8.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem8_2
        Me.EmptySpaceItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(113, 56)
        Me.EmptySpaceItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem8.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem8_3
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem7
        Me.LayoutControlItem7.Control = Me.lblLineC4
        Me.LayoutControlItem7.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem7_2
        Me.LayoutControlItem7.Location = New System.Drawing.Point(231, 196)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem7.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem7_3
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(5, 56)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem7_4
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        'LayoutControlItem8
        Me.LayoutControlItem8.Control = Me.lblLineC5
        Me.LayoutControlItem8.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem8_2
        Me.LayoutControlItem8.Location = New System.Drawing.Point(345, 196)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem8.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem8_3
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(5, 56)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem8_4
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        'EmptySpaceItem4
        Me.EmptySpaceItem4.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem4_2
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(236, 196)
        Me.EmptySpaceItem4.MaxSize = New System.Drawing.Size(222, 118)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem4.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem4_3
        Me.EmptySpaceItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(109, 56)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem4_4
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem9
        Me.LayoutControlItem9.Control = Me.lblLineC6
        Me.LayoutControlItem9.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem9_2
        Me.LayoutControlItem9.Location = New System.Drawing.Point(460, 196)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem9.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem9_3
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(5, 56)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem9_4
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        'EmptySpaceItem9
        Me.EmptySpaceItem9.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem9
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(350, 196)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(222, 118)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem9.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem9_2
        Me.EmptySpaceItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(110, 56)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem9_3
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem11
        Me.EmptySpaceItem11.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem11
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(580, 196)
        Me.EmptySpaceItem11.MaxSize = New System.Drawing.Size(116, 244)
        Me.EmptySpaceItem11.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem11.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem11_2
        Me.EmptySpaceItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(57, 122)
        Me.EmptySpaceItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem11.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem11_3
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem10
        Me.EmptySpaceItem10.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem10
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(497, 252)
        Me.EmptySpaceItem10.MaxSize = New System.Drawing.Size(22, 140)
        Me.EmptySpaceItem10.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem10.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem10_2
        Me.EmptySpaceItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(11, 66)
        Me.EmptySpaceItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem10.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem10_3
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem10
        Me.LayoutControlItem10.Control = Me.lblLineC7
        Me.LayoutControlItem10.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem10_2
        Me.LayoutControlItem10.Location = New System.Drawing.Point(575, 196)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem10.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem10_3
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(5, 122)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem10_4
        Me.LayoutControlItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        'EmptySpaceItem12
        Me.EmptySpaceItem12.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem12
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(508, 196)
        Me.EmptySpaceItem12.MaxSize = New System.Drawing.Size(136, 244)
        Me.EmptySpaceItem12.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem12.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem12_2
        Me.EmptySpaceItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(67, 122)
        Me.EmptySpaceItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem12.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem12_3
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem11
        Me.LayoutControlItem11.Control = Me.cmdStockTrans
        Me.LayoutControlItem11.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem11_2
        Me.LayoutControlItem11.Location = New System.Drawing.Point(74, 252)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(112, 98)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem11.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem11_3
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(79, 66)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem11_4
        Me.LayoutControlItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        'EmptySpaceItem13
        Me.EmptySpaceItem13.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem13
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(27, 252)
        Me.EmptySpaceItem13.MaxSize = New System.Drawing.Size(82, 140)
        Me.EmptySpaceItem13.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem13.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem13_2
        Me.EmptySpaceItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(47, 66)
        Me.EmptySpaceItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem13.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem13_3
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem12
        Me.LayoutControlItem12.Control = Me.cmdCycleCount
        Me.LayoutControlItem12.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem12_2
        Me.LayoutControlItem12.Location = New System.Drawing.Point(191, 252)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(112, 98)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem12.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem12_3
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(79, 66)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem12_4
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        'EmptySpaceItem15
        Me.EmptySpaceItem15.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem15
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(153, 252)
        Me.EmptySpaceItem15.MaxSize = New System.Drawing.Size(70, 140)
        Me.EmptySpaceItem15.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem15.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem15_2
        Me.EmptySpaceItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(38, 66)
        Me.EmptySpaceItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem15.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem15_3
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem13
        Me.LayoutControlItem13.Control = Me.cmdLock
        Me.LayoutControlItem13.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem13_2
        Me.LayoutControlItem13.Location = New System.Drawing.Point(305, 252)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(112, 98)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem13.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem13_3
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(79, 66)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem13_4
        Me.LayoutControlItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        'EmptySpaceItem16
        Me.EmptySpaceItem16.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem16
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(270, 252)
        Me.EmptySpaceItem16.MaxSize = New System.Drawing.Size(70, 140)
        Me.EmptySpaceItem16.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem16.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem16_2
        Me.EmptySpaceItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(35, 66)
        Me.EmptySpaceItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem16.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem16_3
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem14
        Me.LayoutControlItem14.Control = Me.cmdUnlock
        Me.LayoutControlItem14.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem14_2
        Me.LayoutControlItem14.Location = New System.Drawing.Point(418, 252)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(112, 98)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem14.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem14_3
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(79, 66)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem14_4
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        'EmptySpaceItem14
        Me.EmptySpaceItem14.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem14
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(384, 252)
        Me.EmptySpaceItem14.MaxSize = New System.Drawing.Size(70, 140)
        Me.EmptySpaceItem14.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem14.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem14_2
        Me.EmptySpaceItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(34, 66)
        Me.EmptySpaceItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem14.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem14_3
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem15
        Me.LayoutControlItem15.Control = Me.cmdOUT
        Me.LayoutControlItem15.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem15_2
        Me.LayoutControlItem15.Location = New System.Drawing.Point(525, 318)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(170, 180)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem15.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem15_3
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(98, 100)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem15_4
        Me.LayoutControlItem15.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        'EmptySpaceItem19
        Me.EmptySpaceItem19.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem19
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(580, 191)
        Me.EmptySpaceItem19.MaxSize = New System.Drawing.Size(150, 6)
        Me.EmptySpaceItem19.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem19.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem19_2
        Me.EmptySpaceItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(57, 5)
        Me.EmptySpaceItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem19.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem19_3
        Me.EmptySpaceItem19.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem20
        Me.EmptySpaceItem20.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem20
        Me.EmptySpaceItem20.Location = New System.Drawing.Point(27, 418)
        Me.EmptySpaceItem20.MaxSize = New System.Drawing.Size(1676, 184)
        Me.EmptySpaceItem20.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem20.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem20_2
        Me.EmptySpaceItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem20.Size = New System.Drawing.Size(820, 107)
        Me.EmptySpaceItem20.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem20.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem20_3
        Me.EmptySpaceItem20.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem18
        Me.EmptySpaceItem18.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem18
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(638, 261)
        Me.EmptySpaceItem18.MaxSize = New System.Drawing.Size(420, 422)
        Me.EmptySpaceItem18.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem18.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem18_2
        Me.EmptySpaceItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(209, 157)
        Me.EmptySpaceItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem18.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem18_3
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem21
        Me.EmptySpaceItem21.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem21
        Me.EmptySpaceItem21.Location = New System.Drawing.Point(27, 318)
        Me.EmptySpaceItem21.MaxSize = New System.Drawing.Size(974, 200)
        Me.EmptySpaceItem21.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem21.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem21_2
        Me.EmptySpaceItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem21.Size = New System.Drawing.Size(481, 100)
        Me.EmptySpaceItem21.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem21.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem21_3
        Me.EmptySpaceItem21.TextSize = New System.Drawing.Size(0, 0)
        'lycUnconfirmedStockTransfer
        Me.lycUnconfirmedStockTransfer.Control = Me.UserCtrlStockTransfer
        Me.lycUnconfirmedStockTransfer.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.lycUnconfirmedStockTransfer_2
        Me.lycUnconfirmedStockTransfer.Location = New System.Drawing.Point(638, 90)
        Me.lycUnconfirmedStockTransfer.MaxSize = New System.Drawing.Size(209, 77)
        Me.lycUnconfirmedStockTransfer.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnconfirmedStockTransfer.Name = Global.Chronos.EStockCard.My.Resources.Resources.lycUnconfirmedStockTransfer_3
        Me.lycUnconfirmedStockTransfer.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnconfirmedStockTransfer.Size = New System.Drawing.Size(209, 57)
        Me.lycUnconfirmedStockTransfer.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnconfirmedStockTransfer.Text = Global.Chronos.EStockCard.My.Resources.Resources.lycUnconfirmedStockTransfer_4
        Me.lycUnconfirmedStockTransfer.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnconfirmedStockTransfer.TextToControlDistance = 0
        Me.lycUnconfirmedStockTransfer.TextVisible = False
        'EmptySpaceItem22
        Me.EmptySpaceItem22.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem22
        Me.EmptySpaceItem22.Location = New System.Drawing.Point(637, 54)
        Me.EmptySpaceItem22.MaxSize = New System.Drawing.Size(40, 758)
        Me.EmptySpaceItem22.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem22.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem22_2
        Me.EmptySpaceItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem22.Size = New System.Drawing.Size(1, 364)
        Me.EmptySpaceItem22.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem22.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem22_3
        Me.EmptySpaceItem22.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem23
        Me.EmptySpaceItem23.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem23
        Me.EmptySpaceItem23.Location = New System.Drawing.Point(0, 44)
        Me.EmptySpaceItem23.MaxSize = New System.Drawing.Size(1710, 20)
        Me.EmptySpaceItem23.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem23.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem23_2
        Me.EmptySpaceItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem23.Size = New System.Drawing.Size(855, 10)
        Me.EmptySpaceItem23.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem23.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem23_3
        Me.EmptySpaceItem23.TextSize = New System.Drawing.Size(0, 0)
        'lycUnconfirmedCycleCount
        Me.lycUnconfirmedCycleCount.Control = Me.UserCtrlCycleCount
        Me.lycUnconfirmedCycleCount.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.lycUnconfirmedCycleCount_2
        Me.lycUnconfirmedCycleCount.Location = New System.Drawing.Point(638, 147)
        Me.lycUnconfirmedCycleCount.MaxSize = New System.Drawing.Size(209, 77)
        Me.lycUnconfirmedCycleCount.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnconfirmedCycleCount.Name = Global.Chronos.EStockCard.My.Resources.Resources.lycUnconfirmedCycleCount_3
        Me.lycUnconfirmedCycleCount.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnconfirmedCycleCount.Size = New System.Drawing.Size(209, 57)
        Me.lycUnconfirmedCycleCount.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnconfirmedCycleCount.Text = Global.Chronos.EStockCard.My.Resources.Resources.lycUnconfirmedCycleCount_4
        Me.lycUnconfirmedCycleCount.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnconfirmedCycleCount.TextToControlDistance = 0
        Me.lycUnconfirmedCycleCount.TextVisible = False
        'lycUnunlocked
        Me.lycUnunlocked.Control = Me.UserCtrlLock
        Me.lycUnunlocked.ControlAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.lycUnunlocked.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.lycUnunlocked_2
        Me.lycUnunlocked.Location = New System.Drawing.Point(638, 204)
        Me.lycUnunlocked.MaxSize = New System.Drawing.Size(209, 77)
        Me.lycUnunlocked.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnunlocked.Name = Global.Chronos.EStockCard.My.Resources.Resources.lycUnunlocked_3
        Me.lycUnunlocked.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnunlocked.Size = New System.Drawing.Size(209, 57)
        Me.lycUnunlocked.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnunlocked.Text = Global.Chronos.EStockCard.My.Resources.Resources.lycUnunlocked_4
        Me.lycUnunlocked.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnunlocked.TextToControlDistance = 0
        Me.lycUnunlocked.TextVisible = False
        'EmptySpaceItem25
        Me.EmptySpaceItem25.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem25
        Me.EmptySpaceItem25.Location = New System.Drawing.Point(623, 318)
        Me.EmptySpaceItem25.MaxSize = New System.Drawing.Size(28, 200)
        Me.EmptySpaceItem25.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem25.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem25_2
        Me.EmptySpaceItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem25.Size = New System.Drawing.Size(14, 100)
        Me.EmptySpaceItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem25.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem25_3
        Me.EmptySpaceItem25.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem26
        Me.EmptySpaceItem26.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem26
        Me.EmptySpaceItem26.Location = New System.Drawing.Point(847, 54)
        Me.EmptySpaceItem26.MaxSize = New System.Drawing.Size(20, 942)
        Me.EmptySpaceItem26.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem26.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem26_2
        Me.EmptySpaceItem26.Size = New System.Drawing.Size(8, 471)
        Me.EmptySpaceItem26.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem26.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem26_3
        Me.EmptySpaceItem26.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem17
        Me.EmptySpaceItem17.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem17
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(0, 54)
        Me.EmptySpaceItem17.MaxSize = New System.Drawing.Size(50, 942)
        Me.EmptySpaceItem17.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem17.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem17_2
        Me.EmptySpaceItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(27, 471)
        Me.EmptySpaceItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem17.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem17_3
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem27
        Me.EmptySpaceItem27.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem27
        Me.EmptySpaceItem27.Location = New System.Drawing.Point(508, 318)
        Me.EmptySpaceItem27.MaxSize = New System.Drawing.Size(34, 200)
        Me.EmptySpaceItem27.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem27.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem27_2
        Me.EmptySpaceItem27.Size = New System.Drawing.Size(17, 100)
        Me.EmptySpaceItem27.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem27.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem27_3
        Me.EmptySpaceItem27.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem24
        Me.EmptySpaceItem24.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem24
        Me.EmptySpaceItem24.Location = New System.Drawing.Point(10, 352)
        Me.EmptySpaceItem24.Name = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem24
        Me.EmptySpaceItem24.Size = New System.Drawing.Size(582, 16)
        Me.EmptySpaceItem24.Text = Global.Chronos.EStockCard.My.Resources.Resources.EmptySpaceItem24_2
        Me.EmptySpaceItem24.TextSize = New System.Drawing.Size(0, 0)
        'Label1
        Me.Label1.Font = New System.Drawing.Font(Global.Chronos.EStockCard.My.Resources.Resources.MicrosoftSansSerif, 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Location = New System.Drawing.Point(640, 56)
        Me.Label1.MaximumSize = New System.Drawing.Size(205, 42)
        Me.Label1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Label1.Name = Global.Chronos.EStockCard.My.Resources.Resources.Name_2
        Me.Label1.Size = New System.Drawing.Size(205, 32)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = Global.Chronos.EStockCard.My.Resources.Resources.UnfinishedTask
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'LayoutControlItem16
        Me.LayoutControlItem16.Control = Me.Label1
        Me.LayoutControlItem16.CustomizationFormText = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem16
        Me.LayoutControlItem16.Location = New System.Drawing.Point(638, 54)
        Me.LayoutControlItem16.Name = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem16_2
        Me.LayoutControlItem16.Size = New System.Drawing.Size(209, 36)
        Me.LayoutControlItem16.Text = Global.Chronos.EStockCard.My.Resources.Resources.LayoutControlItem16_3
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        'XtraUserCtrlOperationMenu
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = Global.Chronos.EStockCard.My.Resources.Resources.Name
        Me.Size = New System.Drawing.Size(859, 529)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnconfirmedStockTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnconfirmedCycleCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnunlocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

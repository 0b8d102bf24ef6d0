Partial Class XtraUserCtrlPurchaseMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlPurchaseMenu))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UserCtrlUnconfirmBill = New Chronos.EStockCard.XtraUserCtrlImageButton()
        Me.UserCtrlOutstandingOrder = New Chronos.EStockCard.XtraUserCtrlImageButton()
        Me.UserCtrlUnconfirmPO = New Chronos.EStockCard.XtraUserCtrlImageButton()
        Me.cmdGoodsReturn = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPurchasePayment = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLineC2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLineC6 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.lblTitleLine = New DevExpress.XtraEditors.LabelControl()
        Me.cmdGoodsReceive = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPurchaseBill = New DevExpress.XtraEditors.SimpleButton()
        Me.lblLineC5 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLineC1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLineC4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblLineC3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdPO = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem22 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem23 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem19 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem25 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem20 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LYC_cmdPO = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LYC_cmdGoodsReceive = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LYC_cmdPurchaseBill = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LYC_cmdPurchasePayment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LYC_cmdGoodsReturn = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycUnconfirmedPO = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycUnconfirmBill = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycOutstandingOrder = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdGoodsReceive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdPurchaseBill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdPurchasePayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdGoodsReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnconfirmedPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnconfirmBill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycOutstandingOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.LookAndFeel.SkinName = "The Asphalt World"
        Me.PanelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(855, 525)
        Me.PanelControl1.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Label1)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlUnconfirmBill)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlOutstandingOrder)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlUnconfirmPO)
        Me.LayoutControl1.Controls.Add(Me.cmdGoodsReturn)
        Me.LayoutControl1.Controls.Add(Me.cmdPurchasePayment)
        Me.LayoutControl1.Controls.Add(Me.lblLineC2)
        Me.LayoutControl1.Controls.Add(Me.lblLineC6)
        Me.LayoutControl1.Controls.Add(Me.lblTitle)
        Me.LayoutControl1.Controls.Add(Me.lblTitleLine)
        Me.LayoutControl1.Controls.Add(Me.cmdGoodsReceive)
        Me.LayoutControl1.Controls.Add(Me.cmdPurchaseBill)
        Me.LayoutControl1.Controls.Add(Me.lblLineC5)
        Me.LayoutControl1.Controls.Add(Me.lblLineC1)
        Me.LayoutControl1.Controls.Add(Me.lblLineC4)
        Me.LayoutControl1.Controls.Add(Me.lblLineC3)
        Me.LayoutControl1.Controls.Add(Me.cmdPO)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(3, 3)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(849, 519)
        Me.LayoutControl1.TabIndex = 137
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Location = New System.Drawing.Point(630, 56)
        Me.Label1.MaximumSize = New System.Drawing.Size(205, 35)
        Me.Label1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 25)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Monitor"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UserCtrlUnconfirmBill
        '
        Me.UserCtrlUnconfirmBill.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlUnconfirmBill.ButtonImageText = "ยังไม่ออกบิล" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Outstanding Bill)"
        Me.UserCtrlUnconfirmBill.ButtonImageTextWrap = True
        Me.UserCtrlUnconfirmBill.Location = New System.Drawing.Point(628, 140)
        Me.UserCtrlUnconfirmBill.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlUnconfirmBill.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlUnconfirmBill.Name = "UserCtrlUnconfirmBill"
        Me.UserCtrlUnconfirmBill.SetButtonImageImage = CType(resources.GetObject("UserCtrlUnconfirmBill.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlUnconfirmBill.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlUnconfirmBill.SetScreenOpen = Nothing
        Me.UserCtrlUnconfirmBill.Size = New System.Drawing.Size(209, 57)
        Me.UserCtrlUnconfirmBill.SQLStatementForRefresh = "EXEC SRptCpmTransactionCountAR '%SP', 18"
        Me.UserCtrlUnconfirmBill.TabIndex = 139
        '
        'UserCtrlOutstandingOrder
        '
        Me.UserCtrlOutstandingOrder.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlOutstandingOrder.ButtonImageText = "สถานะรอออกของ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Outstanding Order)"
        Me.UserCtrlOutstandingOrder.ButtonImageTextWrap = True
        Me.UserCtrlOutstandingOrder.Location = New System.Drawing.Point(628, 197)
        Me.UserCtrlOutstandingOrder.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlOutstandingOrder.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlOutstandingOrder.Name = "UserCtrlOutstandingOrder"
        Me.UserCtrlOutstandingOrder.SetButtonImageImage = CType(resources.GetObject("UserCtrlOutstandingOrder.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlOutstandingOrder.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlOutstandingOrder.SetScreenOpen = Nothing
        Me.UserCtrlOutstandingOrder.Size = New System.Drawing.Size(209, 57)
        Me.UserCtrlOutstandingOrder.SQLStatementForRefresh = resources.GetString("UserCtrlOutstandingOrder.SQLStatementForRefresh")
        Me.UserCtrlOutstandingOrder.TabIndex = 138
        '
        'UserCtrlUnconfirmPO
        '
        Me.UserCtrlUnconfirmPO.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlUnconfirmPO.ButtonImageText = "ยังไม่ยืนยันใบสั่ง" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Unconfirm PO)"
        Me.UserCtrlUnconfirmPO.ButtonImageTextWrap = True
        Me.UserCtrlUnconfirmPO.Location = New System.Drawing.Point(628, 83)
        Me.UserCtrlUnconfirmPO.MaximumSize = New System.Drawing.Size(209, 57)
        Me.UserCtrlUnconfirmPO.MinimumSize = New System.Drawing.Size(1, 1)
        Me.UserCtrlUnconfirmPO.Name = "UserCtrlUnconfirmPO"
        Me.UserCtrlUnconfirmPO.SetButtonImageImage = CType(resources.GetObject("UserCtrlUnconfirmPO.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlUnconfirmPO.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlUnconfirmPO.SetScreenOpen = Nothing
        Me.UserCtrlUnconfirmPO.Size = New System.Drawing.Size(209, 57)
        Me.UserCtrlUnconfirmPO.SQLStatementForRefresh = "EXEC SRptCpmTransactionCountAR '%SP', 17"
        Me.UserCtrlUnconfirmPO.TabIndex = 137
        '
        'cmdGoodsReturn
        '
        Me.cmdGoodsReturn.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdGoodsReturn.Appearance.Options.UseBackColor = True
        Me.cmdGoodsReturn.Appearance.Options.UseTextOptions = True
        Me.cmdGoodsReturn.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdGoodsReturn.Image = CType(resources.GetObject("cmdGoodsReturn.Image"), System.Drawing.Image)
        Me.cmdGoodsReturn.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdGoodsReturn.Location = New System.Drawing.Point(468, 269)
        Me.cmdGoodsReturn.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdGoodsReturn.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdGoodsReturn.Name = "cmdGoodsReturn"
        Me.cmdGoodsReturn.Size = New System.Drawing.Size(80, 70)
        Me.cmdGoodsReturn.StyleController = Me.LayoutControl1
        Me.cmdGoodsReturn.TabIndex = 3
        Me.cmdGoodsReturn.Text = "คืนสินค้าจากลูกค้า"
        '
        'cmdPurchasePayment
        '
        Me.cmdPurchasePayment.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdPurchasePayment.Appearance.Options.UseBackColor = True
        Me.cmdPurchasePayment.Appearance.Options.UseTextOptions = True
        Me.cmdPurchasePayment.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdPurchasePayment.Image = CType(resources.GetObject("cmdPurchasePayment.Image"), System.Drawing.Image)
        Me.cmdPurchasePayment.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdPurchasePayment.Location = New System.Drawing.Point(435, 54)
        Me.cmdPurchasePayment.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdPurchasePayment.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdPurchasePayment.Name = "cmdPurchasePayment"
        Me.cmdPurchasePayment.Size = New System.Drawing.Size(80, 70)
        Me.cmdPurchasePayment.StyleController = Me.LayoutControl1
        Me.cmdPurchasePayment.TabIndex = 2
        Me.cmdPurchasePayment.Text = "ชำระค่าสินค้า"
        '
        'lblLineC2
        '
        Me.lblLineC2.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC2.Appearance.Options.UseBackColor = True
        Me.lblLineC2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLineC2.Location = New System.Drawing.Point(70, 194)
        Me.lblLineC2.MaximumSize = New System.Drawing.Size(0, 6)
        Me.lblLineC2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC2.Name = "lblLineC2"
        Me.lblLineC2.Size = New System.Drawing.Size(442, 5)
        Me.lblLineC2.StyleController = Me.LayoutControl1
        Me.lblLineC2.TabIndex = 105
        '
        'lblLineC6
        '
        Me.lblLineC6.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC6.Appearance.Options.UseBackColor = True
        Me.lblLineC6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLineC6.Location = New System.Drawing.Point(507, 199)
        Me.lblLineC6.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC6.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC6.Name = "lblLineC6"
        Me.lblLineC6.Size = New System.Drawing.Size(5, 70)
        Me.lblLineC6.StyleController = Me.LayoutControl1
        Me.lblLineC6.TabIndex = 104
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseForeColor = True
        Me.lblTitle.Location = New System.Drawing.Point(2, 2)
        Me.lblTitle.MaximumSize = New System.Drawing.Size(845, 35)
        Me.lblTitle.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(845, 33)
        Me.lblTitle.StyleController = Me.LayoutControl1
        Me.lblTitle.TabIndex = 135
        Me.lblTitle.Text = "สั่งซื้อ : Purchase Order(PO)"
        '
        'lblTitleLine
        '
        Me.lblTitleLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleLine.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblTitleLine.Appearance.Options.UseBackColor = True
        Me.lblTitleLine.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblTitleLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitleLine.Location = New System.Drawing.Point(0, 37)
        Me.lblTitleLine.Name = "lblTitleLine"
        Me.lblTitleLine.Size = New System.Drawing.Size(849, 5)
        Me.lblTitleLine.StyleController = Me.LayoutControl1
        Me.lblTitleLine.TabIndex = 136
        '
        'cmdGoodsReceive
        '
        Me.cmdGoodsReceive.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdGoodsReceive.Appearance.Options.UseBackColor = True
        Me.cmdGoodsReceive.Appearance.Options.UseTextOptions = True
        Me.cmdGoodsReceive.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdGoodsReceive.Image = CType(resources.GetObject("cmdGoodsReceive.Image"), System.Drawing.Image)
        Me.cmdGoodsReceive.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdGoodsReceive.Location = New System.Drawing.Point(167, 54)
        Me.cmdGoodsReceive.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdGoodsReceive.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdGoodsReceive.Name = "cmdGoodsReceive"
        Me.cmdGoodsReceive.Size = New System.Drawing.Size(80, 70)
        Me.cmdGoodsReceive.StyleController = Me.LayoutControl1
        Me.cmdGoodsReceive.TabIndex = 1
        Me.cmdGoodsReceive.Text = "รับสินค้าเข้าคลัง"
        '
        'cmdPurchaseBill
        '
        Me.cmdPurchaseBill.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdPurchaseBill.Appearance.Options.UseBackColor = True
        Me.cmdPurchaseBill.Appearance.Options.UseTextOptions = True
        Me.cmdPurchaseBill.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdPurchaseBill.Image = CType(resources.GetObject("cmdPurchaseBill.Image"), System.Drawing.Image)
        Me.cmdPurchaseBill.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdPurchaseBill.Location = New System.Drawing.Point(301, 54)
        Me.cmdPurchaseBill.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdPurchaseBill.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdPurchaseBill.Name = "cmdPurchaseBill"
        Me.cmdPurchaseBill.Size = New System.Drawing.Size(80, 70)
        Me.cmdPurchaseBill.StyleController = Me.LayoutControl1
        Me.cmdPurchaseBill.TabIndex = 120
        Me.cmdPurchaseBill.Text = "ใบรับวางบิล"
        '
        'lblLineC5
        '
        Me.lblLineC5.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC5.Appearance.Options.UseBackColor = True
        Me.lblLineC5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLineC5.Location = New System.Drawing.Point(472, 124)
        Me.lblLineC5.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC5.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC5.Name = "lblLineC5"
        Me.lblLineC5.Size = New System.Drawing.Size(5, 70)
        Me.lblLineC5.StyleController = Me.LayoutControl1
        Me.lblLineC5.TabIndex = 130
        '
        'lblLineC1
        '
        Me.lblLineC1.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC1.Appearance.Options.UseBackColor = True
        Me.lblLineC1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLineC1.Location = New System.Drawing.Point(70, 124)
        Me.lblLineC1.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC1.Name = "lblLineC1"
        Me.lblLineC1.Size = New System.Drawing.Size(5, 70)
        Me.lblLineC1.StyleController = Me.LayoutControl1
        Me.lblLineC1.TabIndex = 102
        '
        'lblLineC4
        '
        Me.lblLineC4.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC4.Appearance.Options.UseBackColor = True
        Me.lblLineC4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLineC4.Location = New System.Drawing.Point(339, 124)
        Me.lblLineC4.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC4.Name = "lblLineC4"
        Me.lblLineC4.Size = New System.Drawing.Size(5, 70)
        Me.lblLineC4.StyleController = Me.LayoutControl1
        Me.lblLineC4.TabIndex = 90
        '
        'lblLineC3
        '
        Me.lblLineC3.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC3.Appearance.Options.UseBackColor = True
        Me.lblLineC3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.lblLineC3.Location = New System.Drawing.Point(206, 124)
        Me.lblLineC3.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC3.Name = "lblLineC3"
        Me.lblLineC3.Size = New System.Drawing.Size(5, 70)
        Me.lblLineC3.StyleController = Me.LayoutControl1
        Me.lblLineC3.TabIndex = 103
        '
        'cmdPO
        '
        Me.cmdPO.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdPO.Appearance.Options.UseBackColor = True
        Me.cmdPO.Appearance.Options.UseTextOptions = True
        Me.cmdPO.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdPO.Image = CType(resources.GetObject("cmdPO.Image"), System.Drawing.Image)
        Me.cmdPO.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdPO.Location = New System.Drawing.Point(33, 54)
        Me.cmdPO.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdPO.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdPO.Name = "cmdPO"
        Me.cmdPO.Size = New System.Drawing.Size(80, 70)
        Me.cmdPO.StyleController = Me.LayoutControl1
        Me.cmdPO.TabIndex = 0
        Me.cmdPO.Text = "ใบสั่งซื้อ"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LYC_cmdPO, Me.EmptySpaceItem2, Me.LYC_cmdGoodsReceive, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LYC_cmdPurchaseBill, Me.LYC_cmdPurchasePayment, Me.EmptySpaceItem1, Me.EmptySpaceItem5, Me.LayoutControlItem7, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.EmptySpaceItem11, Me.EmptySpaceItem12, Me.EmptySpaceItem17, Me.EmptySpaceItem22, Me.EmptySpaceItem13, Me.LYC_cmdGoodsReturn, Me.EmptySpaceItem23, Me.EmptySpaceItem19, Me.lycUnconfirmedPO, Me.EmptySpaceItem8, Me.LayoutControlItem8, Me.EmptySpaceItem9, Me.EmptySpaceItem25, Me.lycUnconfirmBill, Me.EmptySpaceItem10, Me.EmptySpaceItem14, Me.EmptySpaceItem15, Me.lycOutstandingOrder, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(849, 519)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 54)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(66, 140)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(33, 70)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(113, 54)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(108, 140)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(54, 70)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(247, 54)
        Me.EmptySpaceItem4.MaxSize = New System.Drawing.Size(108, 140)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(54, 70)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(515, 54)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(186, 140)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(93, 70)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(381, 54)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(108, 140)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(54, 70)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(75, 124)
        Me.EmptySpaceItem6.MaxSize = New System.Drawing.Size(262, 140)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(131, 70)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 124)
        Me.EmptySpaceItem7.MaxSize = New System.Drawing.Size(140, 140)
        Me.EmptySpaceItem7.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(70, 70)
        Me.EmptySpaceItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(0, 199)
        Me.EmptySpaceItem11.MaxSize = New System.Drawing.Size(1014, 140)
        Me.EmptySpaceItem11.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(507, 70)
        Me.EmptySpaceItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(512, 124)
        Me.EmptySpaceItem12.MaxSize = New System.Drawing.Size(192, 290)
        Me.EmptySpaceItem12.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(96, 145)
        Me.EmptySpaceItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem12.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem17
        '
        Me.EmptySpaceItem17.CustomizationFormText = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(0, 194)
        Me.EmptySpaceItem17.MaxSize = New System.Drawing.Size(166, 6)
        Me.EmptySpaceItem17.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(70, 5)
        Me.EmptySpaceItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem17.Text = "EmptySpaceItem17"
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem22
        '
        Me.EmptySpaceItem22.CustomizationFormText = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Location = New System.Drawing.Point(628, 254)
        Me.EmptySpaceItem22.MaxSize = New System.Drawing.Size(418, 506)
        Me.EmptySpaceItem22.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem22.Name = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem22.Size = New System.Drawing.Size(209, 265)
        Me.EmptySpaceItem22.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem22.Text = "EmptySpaceItem22"
        Me.EmptySpaceItem22.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(548, 269)
        Me.EmptySpaceItem13.MaxSize = New System.Drawing.Size(120, 500)
        Me.EmptySpaceItem13.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(60, 250)
        Me.EmptySpaceItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem23
        '
        Me.EmptySpaceItem23.CustomizationFormText = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Location = New System.Drawing.Point(0, 269)
        Me.EmptySpaceItem23.MaxSize = New System.Drawing.Size(936, 500)
        Me.EmptySpaceItem23.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem23.Name = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Size = New System.Drawing.Size(468, 250)
        Me.EmptySpaceItem23.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem23.Text = "EmptySpaceItem23"
        Me.EmptySpaceItem23.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem19
        '
        Me.EmptySpaceItem19.CustomizationFormText = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(468, 339)
        Me.EmptySpaceItem19.MaxSize = New System.Drawing.Size(160, 360)
        Me.EmptySpaceItem19.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem19.Name = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(80, 180)
        Me.EmptySpaceItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem19.Text = "EmptySpaceItem19"
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(211, 124)
        Me.EmptySpaceItem8.MaxSize = New System.Drawing.Size(256, 140)
        Me.EmptySpaceItem8.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(128, 70)
        Me.EmptySpaceItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(344, 124)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(256, 140)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(128, 70)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem25
        '
        Me.EmptySpaceItem25.CustomizationFormText = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Location = New System.Drawing.Point(0, 42)
        Me.EmptySpaceItem25.MaxSize = New System.Drawing.Size(1698, 24)
        Me.EmptySpaceItem25.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem25.Name = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem25.Size = New System.Drawing.Size(849, 12)
        Me.EmptySpaceItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem25.Text = "EmptySpaceItem25"
        Me.EmptySpaceItem25.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(477, 124)
        Me.EmptySpaceItem10.MaxSize = New System.Drawing.Size(70, 140)
        Me.EmptySpaceItem10.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(35, 70)
        Me.EmptySpaceItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(837, 54)
        Me.EmptySpaceItem14.MaxSize = New System.Drawing.Size(44, 930)
        Me.EmptySpaceItem14.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(12, 465)
        Me.EmptySpaceItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem14.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.CustomizationFormText = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(608, 54)
        Me.EmptySpaceItem15.MaxSize = New System.Drawing.Size(40, 930)
        Me.EmptySpaceItem15.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(20, 465)
        Me.EmptySpaceItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem15.Text = "EmptySpaceItem15"
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem16
        '
        Me.EmptySpaceItem16.CustomizationFormText = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(0, 168)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(804, 10)
        Me.EmptySpaceItem16.Text = "EmptySpaceItem16"
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem18
        '
        Me.EmptySpaceItem18.CustomizationFormText = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(688, 167)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(116, 23)
        Me.EmptySpaceItem18.Text = "EmptySpaceItem18"
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem20
        '
        Me.EmptySpaceItem20.CustomizationFormText = "EmptySpaceItem20"
        Me.EmptySpaceItem20.Location = New System.Drawing.Point(753, 208)
        Me.EmptySpaceItem20.Name = "EmptySpaceItem20"
        Me.EmptySpaceItem20.Size = New System.Drawing.Size(51, 17)
        Me.EmptySpaceItem20.Text = "EmptySpaceItem20"
        Me.EmptySpaceItem20.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lblTitle
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(849, 39)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(849, 37)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lblTitleLine
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 37)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(1698, 6)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(849, 5)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LYC_cmdPO
        '
        Me.LYC_cmdPO.Control = Me.cmdPO
        Me.LYC_cmdPO.CustomizationFormText = "LYC_cmdPO"
        Me.LYC_cmdPO.Location = New System.Drawing.Point(33, 54)
        Me.LYC_cmdPO.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdPO.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdPO.Name = "LYC_cmdPO"
        Me.LYC_cmdPO.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdPO.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdPO.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdPO.Text = "LYC_cmdPO"
        Me.LYC_cmdPO.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdPO.TextToControlDistance = 0
        Me.LYC_cmdPO.TextVisible = False
        '
        'LYC_cmdGoodsReceive
        '
        Me.LYC_cmdGoodsReceive.Control = Me.cmdGoodsReceive
        Me.LYC_cmdGoodsReceive.CustomizationFormText = "LYC_cmdGoodsReceive"
        Me.LYC_cmdGoodsReceive.Location = New System.Drawing.Point(167, 54)
        Me.LYC_cmdGoodsReceive.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdGoodsReceive.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdGoodsReceive.Name = "LYC_cmdGoodsReceive"
        Me.LYC_cmdGoodsReceive.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdGoodsReceive.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdGoodsReceive.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdGoodsReceive.Text = "LYC_cmdGoodsReceive"
        Me.LYC_cmdGoodsReceive.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdGoodsReceive.TextToControlDistance = 0
        Me.LYC_cmdGoodsReceive.TextVisible = False
        '
        'LYC_cmdPurchaseBill
        '
        Me.LYC_cmdPurchaseBill.Control = Me.cmdPurchaseBill
        Me.LYC_cmdPurchaseBill.CustomizationFormText = "LYC_cmdPurchaseBill"
        Me.LYC_cmdPurchaseBill.Location = New System.Drawing.Point(301, 54)
        Me.LYC_cmdPurchaseBill.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdPurchaseBill.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdPurchaseBill.Name = "LYC_cmdPurchaseBill"
        Me.LYC_cmdPurchaseBill.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdPurchaseBill.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdPurchaseBill.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdPurchaseBill.Text = "LYC_cmdPurchaseBill"
        Me.LYC_cmdPurchaseBill.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdPurchaseBill.TextToControlDistance = 0
        Me.LYC_cmdPurchaseBill.TextVisible = False
        '
        'LYC_cmdPurchasePayment
        '
        Me.LYC_cmdPurchasePayment.Control = Me.cmdPurchasePayment
        Me.LYC_cmdPurchasePayment.CustomizationFormText = "LYC_cmdPurchasePayment"
        Me.LYC_cmdPurchasePayment.Location = New System.Drawing.Point(435, 54)
        Me.LYC_cmdPurchasePayment.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdPurchasePayment.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdPurchasePayment.Name = "LYC_cmdPurchasePayment"
        Me.LYC_cmdPurchasePayment.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdPurchasePayment.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdPurchasePayment.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdPurchasePayment.Text = "LYC_cmdPurchasePayment"
        Me.LYC_cmdPurchasePayment.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdPurchasePayment.TextToControlDistance = 0
        Me.LYC_cmdPurchasePayment.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.lblLineC1
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(70, 124)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(5, 70)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.lblLineC4
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(339, 124)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(5, 70)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.lblLineC5
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(472, 124)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(5, 70)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.lblLineC2
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(70, 194)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(0, 6)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(442, 5)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.lblLineC6
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(507, 199)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(5, 70)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LYC_cmdGoodsReturn
        '
        Me.LYC_cmdGoodsReturn.Control = Me.cmdGoodsReturn
        Me.LYC_cmdGoodsReturn.CustomizationFormText = "LYC_cmdGoodsReturn"
        Me.LYC_cmdGoodsReturn.Location = New System.Drawing.Point(468, 269)
        Me.LYC_cmdGoodsReturn.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdGoodsReturn.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdGoodsReturn.Name = "LYC_cmdGoodsReturn"
        Me.LYC_cmdGoodsReturn.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdGoodsReturn.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdGoodsReturn.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdGoodsReturn.Text = "LYC_cmdGoodsReturn"
        Me.LYC_cmdGoodsReturn.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdGoodsReturn.TextToControlDistance = 0
        Me.LYC_cmdGoodsReturn.TextVisible = False
        '
        'lycUnconfirmedPO
        '
        Me.lycUnconfirmedPO.Control = Me.UserCtrlUnconfirmPO
        Me.lycUnconfirmedPO.CustomizationFormText = "lycUnconfirmedPO"
        Me.lycUnconfirmedPO.Location = New System.Drawing.Point(628, 83)
        Me.lycUnconfirmedPO.MaxSize = New System.Drawing.Size(209, 77)
        Me.lycUnconfirmedPO.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnconfirmedPO.Name = "lycUnconfirmedPO"
        Me.lycUnconfirmedPO.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnconfirmedPO.Size = New System.Drawing.Size(209, 57)
        Me.lycUnconfirmedPO.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnconfirmedPO.Text = "lycUnconfirmedPO"
        Me.lycUnconfirmedPO.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnconfirmedPO.TextToControlDistance = 0
        Me.lycUnconfirmedPO.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.lblLineC3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(206, 124)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(5, 70)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'lycUnconfirmBill
        '
        Me.lycUnconfirmBill.Control = Me.UserCtrlUnconfirmBill
        Me.lycUnconfirmBill.CustomizationFormText = "lycUnconfirmBill"
        Me.lycUnconfirmBill.Location = New System.Drawing.Point(628, 140)
        Me.lycUnconfirmBill.MaxSize = New System.Drawing.Size(209, 77)
        Me.lycUnconfirmBill.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnconfirmBill.Name = "lycUnconfirmBill"
        Me.lycUnconfirmBill.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnconfirmBill.Size = New System.Drawing.Size(209, 57)
        Me.lycUnconfirmBill.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnconfirmBill.Text = "lycUnconfirmBill"
        Me.lycUnconfirmBill.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnconfirmBill.TextToControlDistance = 0
        Me.lycUnconfirmBill.TextVisible = False
        '
        'lycOutstandingOrder
        '
        Me.lycOutstandingOrder.Control = Me.UserCtrlOutstandingOrder
        Me.lycOutstandingOrder.CustomizationFormText = "lycOutstandingOrder"
        Me.lycOutstandingOrder.Location = New System.Drawing.Point(628, 197)
        Me.lycOutstandingOrder.MaxSize = New System.Drawing.Size(209, 77)
        Me.lycOutstandingOrder.MinSize = New System.Drawing.Size(1, 1)
        Me.lycOutstandingOrder.Name = "lycOutstandingOrder"
        Me.lycOutstandingOrder.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycOutstandingOrder.Size = New System.Drawing.Size(209, 57)
        Me.lycOutstandingOrder.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycOutstandingOrder.Text = "lycOutstandingOrder"
        Me.lycOutstandingOrder.TextSize = New System.Drawing.Size(0, 0)
        Me.lycOutstandingOrder.TextToControlDistance = 0
        Me.lycOutstandingOrder.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.Label1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(628, 54)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(209, 29)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'XtraUserCtrlPurchaseMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelControl1)
        Me.Name = "XtraUserCtrlPurchaseMenu"
        Me.Size = New System.Drawing.Size(855, 525)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdGoodsReceive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdPurchaseBill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdPurchasePayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdGoodsReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnconfirmedPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnconfirmBill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycOutstandingOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

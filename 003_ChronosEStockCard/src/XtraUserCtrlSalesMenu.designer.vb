Partial Class XtraUserCtrlSalesMenu
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlSalesMenu))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.cmdSalesReturn = New DevExpress.XtraEditors.SimpleButton
        Me.cmdReceivePay = New DevExpress.XtraEditors.SimpleButton
        Me.lblLineC7 = New DevExpress.XtraEditors.LabelControl
        Me.cmdInv = New DevExpress.XtraEditors.SimpleButton
        Me.cmdDO = New DevExpress.XtraEditors.SimpleButton
        Me.lblLineC10 = New DevExpress.XtraEditors.LabelControl
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl
        Me.cmdCashSales = New DevExpress.XtraEditors.SimpleButton
        Me.lblTitleLine = New DevExpress.XtraEditors.LabelControl
        Me.cmdShip = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSalesQuote = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPacking = New DevExpress.XtraEditors.SimpleButton
        Me.lblLineC1 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC8 = New DevExpress.XtraEditors.LabelControl
        Me.cmdPicking = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSO = New DevExpress.XtraEditors.SimpleButton
        Me.lblLineC5 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC2 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC6 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC3 = New DevExpress.XtraEditors.LabelControl
        Me.lblLineC4 = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem11 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem12 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem14 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem13 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem15 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem16 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem17 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem18 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem19 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem21 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem23 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem22 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem24 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem20 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem25 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem29 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem30 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem26 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem27 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem28 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem31 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel
        Me.UserCtrlInvoice = New XtraUserCtrlImageButton
        Me.UserCtrlPick = New XtraUserCtrlImageButton
        Me.UserCtrlDeliver = New XtraUserCtrlImageButton
        Me.UserCtrlOrder = New XtraUserCtrlImageButton
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdSalesQuote = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdSO = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdPicking = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdPacking = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdShip = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdCashSales = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdDO = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdInv = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdReceivePay = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LYC_cmdSalesReturn = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycUnconfirmOrder = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycUndelivered = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycUnpicked = New DevExpress.XtraLayout.LayoutControlItem
        Me.lycUserCtrlInvoice = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdSalesQuote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdSO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdPicking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdPacking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdShip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdCashSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdDO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdReceivePay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LYC_cmdSalesReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnconfirmOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUndelivered, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUnpicked, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycUserCtrlInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Controls.Add(Me.LayoutControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.LookAndFeel.SkinName = "Blue"
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(859, 529)
        Me.PanelControl1.TabIndex = 0
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Label1)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlInvoice)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlPick)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlDeliver)
        Me.LayoutControl1.Controls.Add(Me.UserCtrlOrder)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.cmdSalesReturn)
        Me.LayoutControl1.Controls.Add(Me.cmdReceivePay)
        Me.LayoutControl1.Controls.Add(Me.lblLineC7)
        Me.LayoutControl1.Controls.Add(Me.cmdInv)
        Me.LayoutControl1.Controls.Add(Me.cmdDO)
        Me.LayoutControl1.Controls.Add(Me.lblLineC10)
        Me.LayoutControl1.Controls.Add(Me.lblTitle)
        Me.LayoutControl1.Controls.Add(Me.cmdCashSales)
        Me.LayoutControl1.Controls.Add(Me.lblTitleLine)
        Me.LayoutControl1.Controls.Add(Me.cmdShip)
        Me.LayoutControl1.Controls.Add(Me.cmdSalesQuote)
        Me.LayoutControl1.Controls.Add(Me.cmdPacking)
        Me.LayoutControl1.Controls.Add(Me.lblLineC1)
        Me.LayoutControl1.Controls.Add(Me.lblLineC8)
        Me.LayoutControl1.Controls.Add(Me.cmdPicking)
        Me.LayoutControl1.Controls.Add(Me.cmdSO)
        Me.LayoutControl1.Controls.Add(Me.lblLineC5)
        Me.LayoutControl1.Controls.Add(Me.lblLineC2)
        Me.LayoutControl1.Controls.Add(Me.lblLineC6)
        Me.LayoutControl1.Controls.Add(Me.lblLineC3)
        Me.LayoutControl1.Controls.Add(Me.lblLineC4)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(855, 525)
        Me.LayoutControl1.TabIndex = 137
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Location = New System.Drawing.Point(633, 49)
        Me.Label1.MaximumSize = New System.Drawing.Size(206, 35)
        Me.Label1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 30)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "Invoice"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl1.Location = New System.Drawing.Point(245, 261)
        Me.LabelControl1.MaximumSize = New System.Drawing.Size(6, 0)
        Me.LabelControl1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(5, 40)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 138
        '
        'cmdSalesReturn
        '
        Me.cmdSalesReturn.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdSalesReturn.Appearance.Options.UseBackColor = True
        Me.cmdSalesReturn.Appearance.Options.UseTextOptions = True
        Me.cmdSalesReturn.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdSalesReturn.Image = CType(resources.GetObject("cmdSalesReturn.Image"), System.Drawing.Image)
        Me.cmdSalesReturn.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdSalesReturn.Location = New System.Drawing.Point(497, 152)
        Me.cmdSalesReturn.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdSalesReturn.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdSalesReturn.Name = "cmdSalesReturn"
        Me.cmdSalesReturn.Size = New System.Drawing.Size(79, 70)
        Me.cmdSalesReturn.StyleController = Me.LayoutControl1
        Me.cmdSalesReturn.TabIndex = 83
        Me.cmdSalesReturn.Text = "Sales  Return"
        '
        'cmdReceivePay
        '
        Me.cmdReceivePay.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdReceivePay.Appearance.Options.UseBackColor = True
        Me.cmdReceivePay.Appearance.Options.UseTextOptions = True
        Me.cmdReceivePay.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdReceivePay.Image = CType(resources.GetObject("cmdReceivePay.Image"), System.Drawing.Image)
        Me.cmdReceivePay.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdReceivePay.Location = New System.Drawing.Point(497, 301)
        Me.cmdReceivePay.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdReceivePay.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdReceivePay.Name = "cmdReceivePay"
        Me.cmdReceivePay.Size = New System.Drawing.Size(80, 70)
        Me.cmdReceivePay.StyleController = Me.LayoutControl1
        Me.cmdReceivePay.TabIndex = 120
        Me.cmdReceivePay.Text = "Rec/Pay"
        '
        'lblLineC7
        '
        Me.lblLineC7.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC7.Appearance.Options.UseBackColor = True
        Me.lblLineC7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC7.Location = New System.Drawing.Point(532, 222)
        Me.lblLineC7.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC7.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC7.Name = "lblLineC7"
        Me.lblLineC7.Size = New System.Drawing.Size(5, 34)
        Me.lblLineC7.StyleController = Me.LayoutControl1
        Me.lblLineC7.TabIndex = 132
        '
        'cmdInv
        '
        Me.cmdInv.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdInv.Appearance.Options.UseBackColor = True
        Me.cmdInv.Appearance.Options.UseTextOptions = True
        Me.cmdInv.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdInv.Image = CType(resources.GetObject("cmdInv.Image"), System.Drawing.Image)
        Me.cmdInv.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdInv.Location = New System.Drawing.Point(333, 301)
        Me.cmdInv.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdInv.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdInv.Name = "cmdInv"
        Me.cmdInv.Size = New System.Drawing.Size(80, 70)
        Me.cmdInv.StyleController = Me.LayoutControl1
        Me.cmdInv.TabIndex = 82
        Me.cmdInv.Text = "Invoice"
        '
        'cmdDO
        '
        Me.cmdDO.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdDO.Appearance.Options.UseBackColor = True
        Me.cmdDO.Appearance.Options.UseTextOptions = True
        Me.cmdDO.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdDO.Image = CType(resources.GetObject("cmdDO.Image"), System.Drawing.Image)
        Me.cmdDO.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdDO.Location = New System.Drawing.Point(209, 301)
        Me.cmdDO.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdDO.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdDO.Name = "cmdDO"
        Me.cmdDO.Size = New System.Drawing.Size(80, 70)
        Me.cmdDO.StyleController = Me.LayoutControl1
        Me.cmdDO.TabIndex = 81
        Me.cmdDO.Text = "Delivery Order"
        '
        'lblLineC10
        '
        Me.lblLineC10.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC10.Appearance.Options.UseBackColor = True
        Me.lblLineC10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC10.Location = New System.Drawing.Point(532, 261)
        Me.lblLineC10.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC10.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC10.Name = "lblLineC10"
        Me.lblLineC10.Size = New System.Drawing.Size(5, 40)
        Me.lblLineC10.StyleController = Me.LayoutControl1
        Me.lblLineC10.TabIndex = 130
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseForeColor = True
        Me.lblTitle.Location = New System.Drawing.Point(2, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(851, 29)
        Me.lblTitle.StyleController = Me.LayoutControl1
        Me.lblTitle.TabIndex = 133
        Me.lblTitle.Text = " Sales"
        '
        'cmdCashSales
        '
        Me.cmdCashSales.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdCashSales.Appearance.Options.UseBackColor = True
        Me.cmdCashSales.Appearance.Options.UseTextOptions = True
        Me.cmdCashSales.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdCashSales.Image = CType(resources.GetObject("cmdCashSales.Image"), System.Drawing.Image)
        Me.cmdCashSales.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdCashSales.Location = New System.Drawing.Point(37, 301)
        Me.cmdCashSales.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdCashSales.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdCashSales.Name = "cmdCashSales"
        Me.cmdCashSales.Size = New System.Drawing.Size(80, 70)
        Me.cmdCashSales.StyleController = Me.LayoutControl1
        Me.cmdCashSales.TabIndex = 125
        Me.cmdCashSales.Text = "Cash Sales"
        '
        'lblTitleLine
        '
        Me.lblTitleLine.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblTitleLine.Appearance.Options.UseBackColor = True
        Me.lblTitleLine.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblTitleLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitleLine.Location = New System.Drawing.Point(0, 33)
        Me.lblTitleLine.Name = "lblTitleLine"
        Me.lblTitleLine.Size = New System.Drawing.Size(855, 5)
        Me.lblTitleLine.StyleController = Me.LayoutControl1
        Me.lblTitleLine.TabIndex = 134
        '
        'cmdShip
        '
        Me.cmdShip.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdShip.Appearance.Options.UseBackColor = True
        Me.cmdShip.Appearance.Options.UseTextOptions = True
        Me.cmdShip.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdShip.Image = CType(resources.GetObject("cmdShip.Image"), System.Drawing.Image)
        Me.cmdShip.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdShip.Location = New System.Drawing.Point(380, 152)
        Me.cmdShip.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdShip.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdShip.Name = "cmdShip"
        Me.cmdShip.Size = New System.Drawing.Size(80, 70)
        Me.cmdShip.StyleController = Me.LayoutControl1
        Me.cmdShip.TabIndex = 80
        Me.cmdShip.Text = "Shipment"
        '
        'cmdSalesQuote
        '
        Me.cmdSalesQuote.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdSalesQuote.Appearance.Options.UseBackColor = True
        Me.cmdSalesQuote.Appearance.Options.UseTextOptions = True
        Me.cmdSalesQuote.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdSalesQuote.Image = CType(resources.GetObject("cmdSalesQuote.Image"), System.Drawing.Image)
        Me.cmdSalesQuote.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdSalesQuote.Location = New System.Drawing.Point(33, 47)
        Me.cmdSalesQuote.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdSalesQuote.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdSalesQuote.Name = "cmdSalesQuote"
        Me.cmdSalesQuote.Size = New System.Drawing.Size(80, 70)
        Me.cmdSalesQuote.StyleController = Me.LayoutControl1
        Me.cmdSalesQuote.TabIndex = 76
        Me.cmdSalesQuote.Text = "Sales Quote"
        '
        'cmdPacking
        '
        Me.cmdPacking.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdPacking.Appearance.Options.UseBackColor = True
        Me.cmdPacking.Appearance.Options.UseTextOptions = True
        Me.cmdPacking.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdPacking.Image = CType(resources.GetObject("cmdPacking.Image"), System.Drawing.Image)
        Me.cmdPacking.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdPacking.Location = New System.Drawing.Point(265, 152)
        Me.cmdPacking.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdPacking.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdPacking.Name = "cmdPacking"
        Me.cmdPacking.Size = New System.Drawing.Size(80, 70)
        Me.cmdPacking.StyleController = Me.LayoutControl1
        Me.cmdPacking.TabIndex = 79
        Me.cmdPacking.Text = "Packing"
        '
        'lblLineC1
        '
        Me.lblLineC1.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC1.Appearance.Options.UseBackColor = True
        Me.lblLineC1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC1.Location = New System.Drawing.Point(69, 117)
        Me.lblLineC1.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC1.Name = "lblLineC1"
        Me.lblLineC1.Size = New System.Drawing.Size(5, 35)
        Me.lblLineC1.StyleController = Me.LayoutControl1
        Me.lblLineC1.TabIndex = 89
        '
        'lblLineC8
        '
        Me.lblLineC8.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC8.Appearance.Options.UseBackColor = True
        Me.lblLineC8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC8.Location = New System.Drawing.Point(371, 261)
        Me.lblLineC8.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC8.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC8.Name = "lblLineC8"
        Me.lblLineC8.Size = New System.Drawing.Size(5, 40)
        Me.lblLineC8.StyleController = Me.LayoutControl1
        Me.lblLineC8.TabIndex = 129
        '
        'cmdPicking
        '
        Me.cmdPicking.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdPicking.Appearance.Options.UseBackColor = True
        Me.cmdPicking.Appearance.Options.UseTextOptions = True
        Me.cmdPicking.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdPicking.Image = CType(resources.GetObject("cmdPicking.Image"), System.Drawing.Image)
        Me.cmdPicking.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdPicking.Location = New System.Drawing.Point(149, 152)
        Me.cmdPicking.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdPicking.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdPicking.Name = "cmdPicking"
        Me.cmdPicking.Size = New System.Drawing.Size(80, 70)
        Me.cmdPicking.StyleController = Me.LayoutControl1
        Me.cmdPicking.TabIndex = 78
        Me.cmdPicking.Text = "Pick List"
        '
        'cmdSO
        '
        Me.cmdSO.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.cmdSO.Appearance.Options.UseBackColor = True
        Me.cmdSO.Appearance.Options.UseTextOptions = True
        Me.cmdSO.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.cmdSO.Image = CType(resources.GetObject("cmdSO.Image"), System.Drawing.Image)
        Me.cmdSO.ImageLocation = DevExpress.XtraEditors.ImageLocation.TopCenter
        Me.cmdSO.Location = New System.Drawing.Point(35, 152)
        Me.cmdSO.MaximumSize = New System.Drawing.Size(112, 98)
        Me.cmdSO.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdSO.Name = "cmdSO"
        Me.cmdSO.Size = New System.Drawing.Size(80, 70)
        Me.cmdSO.StyleController = Me.LayoutControl1
        Me.cmdSO.TabIndex = 77
        Me.cmdSO.Text = "Sales Order"
        '
        'lblLineC5
        '
        Me.lblLineC5.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC5.Appearance.Options.UseBackColor = True
        Me.lblLineC5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC5.Location = New System.Drawing.Point(181, 256)
        Me.lblLineC5.MaximumSize = New System.Drawing.Size(0, 6)
        Me.lblLineC5.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC5.Name = "lblLineC5"
        Me.lblLineC5.Size = New System.Drawing.Size(356, 5)
        Me.lblLineC5.StyleController = Me.LayoutControl1
        Me.lblLineC5.TabIndex = 91
        '
        'lblLineC2
        '
        Me.lblLineC2.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC2.Appearance.Options.UseBackColor = True
        Me.lblLineC2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC2.Location = New System.Drawing.Point(115, 184)
        Me.lblLineC2.MaximumSize = New System.Drawing.Size(0, 6)
        Me.lblLineC2.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC2.Name = "lblLineC2"
        Me.lblLineC2.Size = New System.Drawing.Size(34, 5)
        Me.lblLineC2.StyleController = Me.LayoutControl1
        Me.lblLineC2.TabIndex = 124
        '
        'lblLineC6
        '
        Me.lblLineC6.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC6.Appearance.Options.UseBackColor = True
        Me.lblLineC6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC6.Location = New System.Drawing.Point(181, 222)
        Me.lblLineC6.MaximumSize = New System.Drawing.Size(6, 0)
        Me.lblLineC6.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC6.Name = "lblLineC6"
        Me.lblLineC6.Size = New System.Drawing.Size(5, 34)
        Me.lblLineC6.StyleController = Me.LayoutControl1
        Me.lblLineC6.TabIndex = 108
        '
        'lblLineC3
        '
        Me.lblLineC3.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC3.Appearance.Options.UseBackColor = True
        Me.lblLineC3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC3.Location = New System.Drawing.Point(229, 184)
        Me.lblLineC3.MaximumSize = New System.Drawing.Size(0, 6)
        Me.lblLineC3.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC3.Name = "lblLineC3"
        Me.lblLineC3.Size = New System.Drawing.Size(36, 5)
        Me.lblLineC3.StyleController = Me.LayoutControl1
        Me.lblLineC3.TabIndex = 84
        '
        'lblLineC4
        '
        Me.lblLineC4.Appearance.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblLineC4.Appearance.Options.UseBackColor = True
        Me.lblLineC4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblLineC4.Location = New System.Drawing.Point(345, 184)
        Me.lblLineC4.MaximumSize = New System.Drawing.Size(0, 6)
        Me.lblLineC4.MinimumSize = New System.Drawing.Size(1, 1)
        Me.lblLineC4.Name = "lblLineC4"
        Me.lblLineC4.Size = New System.Drawing.Size(35, 5)
        Me.lblLineC4.StyleController = Me.LayoutControl1
        Me.lblLineC4.TabIndex = 86
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.EmptySpaceItem2, Me.EmptySpaceItem5, Me.LayoutControlItem2, Me.LYC_cmdSalesQuote, Me.LayoutControlItem4, Me.EmptySpaceItem4, Me.LYC_cmdSO, Me.EmptySpaceItem3, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem6, Me.EmptySpaceItem8, Me.EmptySpaceItem9, Me.LYC_cmdPicking, Me.LayoutControlItem8, Me.EmptySpaceItem10, Me.EmptySpaceItem11, Me.LYC_cmdPacking, Me.LayoutControlItem10, Me.EmptySpaceItem12, Me.LYC_cmdShip, Me.LayoutControlItem12, Me.EmptySpaceItem14, Me.EmptySpaceItem13, Me.LayoutControlItem13, Me.EmptySpaceItem15, Me.LayoutControlItem14, Me.EmptySpaceItem16, Me.EmptySpaceItem17, Me.LYC_cmdCashSales, Me.EmptySpaceItem18, Me.LYC_cmdDO, Me.EmptySpaceItem19, Me.LYC_cmdInv, Me.EmptySpaceItem21, Me.LayoutControlItem18, Me.LYC_cmdReceivePay, Me.EmptySpaceItem23, Me.EmptySpaceItem22, Me.LayoutControlItem20, Me.EmptySpaceItem24, Me.EmptySpaceItem20, Me.LYC_cmdSalesReturn, Me.EmptySpaceItem25, Me.EmptySpaceItem29, Me.EmptySpaceItem30, Me.LayoutControlItem25, Me.EmptySpaceItem26, Me.lycUnconfirmOrder, Me.EmptySpaceItem27, Me.lycUndelivered, Me.lycUnpicked, Me.lycUserCtrlInvoice, Me.EmptySpaceItem28, Me.EmptySpaceItem31, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(855, 525)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(113, 47)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(948, 140)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(464, 70)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(74, 117)
        Me.EmptySpaceItem2.MaxSize = New System.Drawing.Size(1022, 100)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(503, 35)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(537, 222)
        Me.EmptySpaceItem5.MaxSize = New System.Drawing.Size(60, 82)
        Me.EmptySpaceItem5.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(40, 34)
        Me.EmptySpaceItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 117)
        Me.EmptySpaceItem4.MaxSize = New System.Drawing.Size(110, 100)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(69, 35)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(229, 189)
        Me.EmptySpaceItem3.MaxSize = New System.Drawing.Size(76, 60)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(36, 33)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 152)
        Me.EmptySpaceItem6.MaxSize = New System.Drawing.Size(70, 140)
        Me.EmptySpaceItem6.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(35, 70)
        Me.EmptySpaceItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 47)
        Me.EmptySpaceItem7.MaxSize = New System.Drawing.Size(66, 140)
        Me.EmptySpaceItem7.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(33, 70)
        Me.EmptySpaceItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.CustomizationFormText = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(115, 152)
        Me.EmptySpaceItem8.MaxSize = New System.Drawing.Size(72, 70)
        Me.EmptySpaceItem8.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(34, 32)
        Me.EmptySpaceItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem8.Text = "EmptySpaceItem8"
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.CustomizationFormText = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(115, 189)
        Me.EmptySpaceItem9.MaxSize = New System.Drawing.Size(72, 60)
        Me.EmptySpaceItem9.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(34, 33)
        Me.EmptySpaceItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem9.Text = "EmptySpaceItem9"
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(229, 152)
        Me.EmptySpaceItem10.MaxSize = New System.Drawing.Size(76, 70)
        Me.EmptySpaceItem10.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(36, 32)
        Me.EmptySpaceItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem11
        '
        Me.EmptySpaceItem11.CustomizationFormText = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Location = New System.Drawing.Point(345, 189)
        Me.EmptySpaceItem11.MaxSize = New System.Drawing.Size(76, 70)
        Me.EmptySpaceItem11.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem11.Name = "EmptySpaceItem11"
        Me.EmptySpaceItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem11.Size = New System.Drawing.Size(35, 33)
        Me.EmptySpaceItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem11.Text = "EmptySpaceItem11"
        Me.EmptySpaceItem11.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem12
        '
        Me.EmptySpaceItem12.CustomizationFormText = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Location = New System.Drawing.Point(345, 152)
        Me.EmptySpaceItem12.MaxSize = New System.Drawing.Size(76, 70)
        Me.EmptySpaceItem12.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem12.Name = "EmptySpaceItem12"
        Me.EmptySpaceItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem12.Size = New System.Drawing.Size(35, 32)
        Me.EmptySpaceItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem12.Text = "EmptySpaceItem12"
        Me.EmptySpaceItem12.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem14
        '
        Me.EmptySpaceItem14.CustomizationFormText = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Location = New System.Drawing.Point(0, 222)
        Me.EmptySpaceItem14.MaxSize = New System.Drawing.Size(320, 82)
        Me.EmptySpaceItem14.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem14.Name = "EmptySpaceItem14"
        Me.EmptySpaceItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem14.Size = New System.Drawing.Size(181, 34)
        Me.EmptySpaceItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem14.Text = "EmptySpaceItem14"
        Me.EmptySpaceItem14.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem13
        '
        Me.EmptySpaceItem13.CustomizationFormText = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Location = New System.Drawing.Point(413, 301)
        Me.EmptySpaceItem13.MaxSize = New System.Drawing.Size(174, 140)
        Me.EmptySpaceItem13.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem13.Name = "EmptySpaceItem13"
        Me.EmptySpaceItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem13.Size = New System.Drawing.Size(84, 70)
        Me.EmptySpaceItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem13.Text = "EmptySpaceItem13"
        Me.EmptySpaceItem13.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem15
        '
        Me.EmptySpaceItem15.CustomizationFormText = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Location = New System.Drawing.Point(0, 256)
        Me.EmptySpaceItem15.MaxSize = New System.Drawing.Size(320, 6)
        Me.EmptySpaceItem15.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem15.Name = "EmptySpaceItem15"
        Me.EmptySpaceItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem15.Size = New System.Drawing.Size(181, 5)
        Me.EmptySpaceItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem15.Text = "EmptySpaceItem15"
        Me.EmptySpaceItem15.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem16
        '
        Me.EmptySpaceItem16.CustomizationFormText = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Location = New System.Drawing.Point(0, 261)
        Me.EmptySpaceItem16.MaxSize = New System.Drawing.Size(490, 92)
        Me.EmptySpaceItem16.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem16.Name = "EmptySpaceItem16"
        Me.EmptySpaceItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem16.Size = New System.Drawing.Size(245, 40)
        Me.EmptySpaceItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem16.Text = "EmptySpaceItem16"
        Me.EmptySpaceItem16.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem17
        '
        Me.EmptySpaceItem17.CustomizationFormText = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Location = New System.Drawing.Point(537, 261)
        Me.EmptySpaceItem17.MaxSize = New System.Drawing.Size(60, 92)
        Me.EmptySpaceItem17.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem17.Name = "EmptySpaceItem17"
        Me.EmptySpaceItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem17.Size = New System.Drawing.Size(40, 40)
        Me.EmptySpaceItem17.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem17.Text = "EmptySpaceItem17"
        Me.EmptySpaceItem17.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem18
        '
        Me.EmptySpaceItem18.CustomizationFormText = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Location = New System.Drawing.Point(117, 301)
        Me.EmptySpaceItem18.MaxSize = New System.Drawing.Size(192, 140)
        Me.EmptySpaceItem18.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem18.Name = "EmptySpaceItem18"
        Me.EmptySpaceItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem18.Size = New System.Drawing.Size(92, 70)
        Me.EmptySpaceItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem18.Text = "EmptySpaceItem18"
        Me.EmptySpaceItem18.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem19
        '
        Me.EmptySpaceItem19.CustomizationFormText = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Location = New System.Drawing.Point(289, 301)
        Me.EmptySpaceItem19.MaxSize = New System.Drawing.Size(94, 140)
        Me.EmptySpaceItem19.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem19.Name = "EmptySpaceItem19"
        Me.EmptySpaceItem19.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem19.Size = New System.Drawing.Size(44, 70)
        Me.EmptySpaceItem19.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem19.Text = "EmptySpaceItem19"
        Me.EmptySpaceItem19.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem21
        '
        Me.EmptySpaceItem21.CustomizationFormText = "EmptySpaceItem21"
        Me.EmptySpaceItem21.Location = New System.Drawing.Point(376, 261)
        Me.EmptySpaceItem21.MaxSize = New System.Drawing.Size(322, 92)
        Me.EmptySpaceItem21.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem21.Name = "EmptySpaceItem21"
        Me.EmptySpaceItem21.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem21.Size = New System.Drawing.Size(156, 40)
        Me.EmptySpaceItem21.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem21.Text = "EmptySpaceItem21"
        Me.EmptySpaceItem21.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem23
        '
        Me.EmptySpaceItem23.CustomizationFormText = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Location = New System.Drawing.Point(537, 256)
        Me.EmptySpaceItem23.MaxSize = New System.Drawing.Size(60, 6)
        Me.EmptySpaceItem23.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem23.Name = "EmptySpaceItem23"
        Me.EmptySpaceItem23.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem23.Size = New System.Drawing.Size(40, 5)
        Me.EmptySpaceItem23.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem23.Text = "EmptySpaceItem23"
        Me.EmptySpaceItem23.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem22
        '
        Me.EmptySpaceItem22.CustomizationFormText = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Location = New System.Drawing.Point(186, 222)
        Me.EmptySpaceItem22.MaxSize = New System.Drawing.Size(710, 82)
        Me.EmptySpaceItem22.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem22.Name = "EmptySpaceItem22"
        Me.EmptySpaceItem22.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem22.Size = New System.Drawing.Size(346, 34)
        Me.EmptySpaceItem22.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem22.Text = "EmptySpaceItem22"
        Me.EmptySpaceItem22.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem24
        '
        Me.EmptySpaceItem24.CustomizationFormText = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Location = New System.Drawing.Point(0, 371)
        Me.EmptySpaceItem24.MaxSize = New System.Drawing.Size(1154, 316)
        Me.EmptySpaceItem24.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem24.Name = "EmptySpaceItem24"
        Me.EmptySpaceItem24.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem24.Size = New System.Drawing.Size(577, 154)
        Me.EmptySpaceItem24.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem24.Text = "EmptySpaceItem24"
        Me.EmptySpaceItem24.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem20
        '
        Me.EmptySpaceItem20.CustomizationFormText = "EmptySpaceItem20"
        Me.EmptySpaceItem20.Location = New System.Drawing.Point(460, 152)
        Me.EmptySpaceItem20.MaxSize = New System.Drawing.Size(160, 280)
        Me.EmptySpaceItem20.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem20.Name = "EmptySpaceItem20"
        Me.EmptySpaceItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem20.Size = New System.Drawing.Size(37, 70)
        Me.EmptySpaceItem20.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem20.Text = "EmptySpaceItem20"
        Me.EmptySpaceItem20.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem25
        '
        Me.EmptySpaceItem25.CustomizationFormText = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Location = New System.Drawing.Point(576, 152)
        Me.EmptySpaceItem25.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem25.Name = "EmptySpaceItem25"
        Me.EmptySpaceItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem25.Size = New System.Drawing.Size(1, 70)
        Me.EmptySpaceItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem25.Text = "EmptySpaceItem25"
        Me.EmptySpaceItem25.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem29
        '
        Me.EmptySpaceItem29.CustomizationFormText = "EmptySpaceItem29"
        Me.EmptySpaceItem29.Location = New System.Drawing.Point(0, 301)
        Me.EmptySpaceItem29.MaxSize = New System.Drawing.Size(74, 140)
        Me.EmptySpaceItem29.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem29.Name = "EmptySpaceItem29"
        Me.EmptySpaceItem29.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem29.Size = New System.Drawing.Size(37, 70)
        Me.EmptySpaceItem29.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem29.Text = "EmptySpaceItem29"
        Me.EmptySpaceItem29.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem30
        '
        Me.EmptySpaceItem30.CustomizationFormText = "EmptySpaceItem30"
        Me.EmptySpaceItem30.Location = New System.Drawing.Point(250, 261)
        Me.EmptySpaceItem30.MaxSize = New System.Drawing.Size(246, 92)
        Me.EmptySpaceItem30.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem30.Name = "EmptySpaceItem30"
        Me.EmptySpaceItem30.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem30.Size = New System.Drawing.Size(121, 40)
        Me.EmptySpaceItem30.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem30.Text = "EmptySpaceItem30"
        Me.EmptySpaceItem30.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem26
        '
        Me.EmptySpaceItem26.CustomizationFormText = "EmptySpaceItem26"
        Me.EmptySpaceItem26.Location = New System.Drawing.Point(631, 309)
        Me.EmptySpaceItem26.MaxSize = New System.Drawing.Size(420, 500)
        Me.EmptySpaceItem26.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem26.Name = "EmptySpaceItem26"
        Me.EmptySpaceItem26.Size = New System.Drawing.Size(210, 216)
        Me.EmptySpaceItem26.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem26.Text = "EmptySpaceItem26"
        Me.EmptySpaceItem26.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem27
        '
        Me.EmptySpaceItem27.CustomizationFormText = "EmptySpaceItem27"
        Me.EmptySpaceItem27.Location = New System.Drawing.Point(0, 38)
        Me.EmptySpaceItem27.MaxSize = New System.Drawing.Size(1710, 20)
        Me.EmptySpaceItem27.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem27.Name = "EmptySpaceItem27"
        Me.EmptySpaceItem27.Size = New System.Drawing.Size(855, 9)
        Me.EmptySpaceItem27.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem27.Text = "EmptySpaceItem27"
        Me.EmptySpaceItem27.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem28
        '
        Me.EmptySpaceItem28.CustomizationFormText = "EmptySpaceItem28"
        Me.EmptySpaceItem28.Location = New System.Drawing.Point(577, 47)
        Me.EmptySpaceItem28.MaxSize = New System.Drawing.Size(108, 956)
        Me.EmptySpaceItem28.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem28.Name = "EmptySpaceItem28"
        Me.EmptySpaceItem28.Size = New System.Drawing.Size(54, 478)
        Me.EmptySpaceItem28.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem28.Text = "EmptySpaceItem28"
        Me.EmptySpaceItem28.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem31
        '
        Me.EmptySpaceItem31.CustomizationFormText = "EmptySpaceItem31"
        Me.EmptySpaceItem31.Location = New System.Drawing.Point(841, 47)
        Me.EmptySpaceItem31.MaxSize = New System.Drawing.Size(14, 478)
        Me.EmptySpaceItem31.MinSize = New System.Drawing.Size(1, 1)
        Me.EmptySpaceItem31.Name = "EmptySpaceItem31"
        Me.EmptySpaceItem31.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem31.Size = New System.Drawing.Size(14, 478)
        Me.EmptySpaceItem31.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem31.Text = "EmptySpaceItem31"
        Me.EmptySpaceItem31.TextSize = New System.Drawing.Size(0, 0)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2007 Blue"
        '
        'UserCtrlInvoice
        '
        Me.UserCtrlInvoice.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlInvoice.ButtonImageText = "Unpicked Delivery"
        Me.UserCtrlInvoice.ButtonImageTextWrap = True
        Me.UserCtrlInvoice.Location = New System.Drawing.Point(631, 252)
        Me.UserCtrlInvoice.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlInvoice.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlInvoice.Name = "UserCtrlInvoice"
        Me.UserCtrlInvoice.SetButtonImageImage = CType(resources.GetObject("UserCtrlInvoice.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlInvoice.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlInvoice.SetScreenOpen = Nothing
        Me.UserCtrlInvoice.Size = New System.Drawing.Size(210, 57)
        Me.UserCtrlInvoice.SQLStatementForRefresh = "SELECT QtyInvoiced-QtyDeliver FQtyOutstanding, Count(*) Units FROM Cus_DODetl INN" & _
            "ER JOIN Cus_DOHead ON Cus_DOHead.DocNo = Cus_DODetl.DocNo WHERE QtyInvoiced-QtyD" & _
            "eliver > 0 GROUP BY QtyInvoiced-QtyDeliver"
        Me.UserCtrlInvoice.TabIndex = 142
        '
        'UserCtrlPick
        '
        Me.UserCtrlPick.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlPick.ButtonImageText = "Unpicked Sales Order"
        Me.UserCtrlPick.ButtonImageTextWrap = False
        Me.UserCtrlPick.Location = New System.Drawing.Point(631, 195)
        Me.UserCtrlPick.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlPick.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlPick.Name = "UserCtrlPick"
        Me.UserCtrlPick.SetButtonImageImage = CType(resources.GetObject("UserCtrlPick.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlPick.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlPick.SetScreenOpen = Nothing
        Me.UserCtrlPick.Size = New System.Drawing.Size(210, 57)
        Me.UserCtrlPick.SQLStatementForRefresh = "SELECT Cus_ProcBalance, Cus_PPicked-Cus_ProcBalance, (Cus_PickOK-Cus_PPicked) FRO" & _
            "M Cus_Prod_Bal WHERE ((Cus_PickOK-Cus_PPicked) > 0) OR Cus_ProcBalance > 0"
        Me.UserCtrlPick.TabIndex = 141
        '
        'UserCtrlDeliver
        '
        Me.UserCtrlDeliver.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlDeliver.ButtonImageText = "Undelivered Sales Order"
        Me.UserCtrlDeliver.ButtonImageTextWrap = False
        Me.UserCtrlDeliver.Location = New System.Drawing.Point(631, 138)
        Me.UserCtrlDeliver.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlDeliver.MinimumSize = New System.Drawing.Size(2, 2)
        Me.UserCtrlDeliver.Name = "UserCtrlDeliver"
        Me.UserCtrlDeliver.SetButtonImageImage = CType(resources.GetObject("UserCtrlDeliver.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlDeliver.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlDeliver.SetScreenOpen = Nothing
        Me.UserCtrlDeliver.Size = New System.Drawing.Size(210, 57)
        Me.UserCtrlDeliver.SQLStatementForRefresh = resources.GetString("UserCtrlDeliver.SQLStatementForRefresh")
        Me.UserCtrlDeliver.TabIndex = 140
        '
        'UserCtrlOrder
        '
        Me.UserCtrlOrder.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UserCtrlOrder.ButtonImageText = "Unconfirmed Sales Order"
        Me.UserCtrlOrder.ButtonImageTextWrap = True
        Me.UserCtrlOrder.Location = New System.Drawing.Point(631, 81)
        Me.UserCtrlOrder.MaximumSize = New System.Drawing.Size(210, 57)
        Me.UserCtrlOrder.MinimumSize = New System.Drawing.Size(1, 1)
        Me.UserCtrlOrder.Name = "UserCtrlOrder"
        Me.UserCtrlOrder.SetButtonImageImage = CType(resources.GetObject("UserCtrlOrder.SetButtonImageImage"), System.Drawing.Image)
        Me.UserCtrlOrder.SetButtonImageSizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Clip
        Me.UserCtrlOrder.SetScreenOpen = Nothing
        Me.UserCtrlOrder.Size = New System.Drawing.Size(210, 57)
        Me.UserCtrlOrder.SQLStatementForRefresh = "SELECT SOLBalQty, Count(*) Units FROM Cus_SODetl INNER JOIN Cus_SOHead ON Cus_SOHe" & _
            "ad.DocNo = Cus_SODetl.DocNo WHERE SOLBalQty > 0 GROUP BY SOLBalQty"
        Me.UserCtrlOrder.TabIndex = 139
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lblTitle
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(1710, 33)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(855, 33)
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
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 33)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(1710, 6)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(855, 5)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LYC_cmdSalesQuote
        '
        Me.LYC_cmdSalesQuote.Control = Me.cmdSalesQuote
        Me.LYC_cmdSalesQuote.CustomizationFormText = "LayoutControlItem3"
        Me.LYC_cmdSalesQuote.Location = New System.Drawing.Point(33, 47)
        Me.LYC_cmdSalesQuote.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdSalesQuote.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdSalesQuote.Name = "LYC_cmdSalesQuote"
        Me.LYC_cmdSalesQuote.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdSalesQuote.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdSalesQuote.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdSalesQuote.Text = "LayoutControlItem3"
        Me.LYC_cmdSalesQuote.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdSalesQuote.TextToControlDistance = 0
        Me.LYC_cmdSalesQuote.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.lblLineC1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(69, 117)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(5, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LYC_cmdSO
        '
        Me.LYC_cmdSO.Control = Me.cmdSO
        Me.LYC_cmdSO.CustomizationFormText = "LayoutControlItem5"
        Me.LYC_cmdSO.Location = New System.Drawing.Point(35, 152)
        Me.LYC_cmdSO.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdSO.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdSO.Name = "LYC_cmdSO"
        Me.LYC_cmdSO.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdSO.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdSO.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdSO.Text = "LayoutControlItem5"
        Me.LYC_cmdSO.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdSO.TextToControlDistance = 0
        Me.LYC_cmdSO.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lblLineC2
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(115, 184)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(0, 6)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(34, 5)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LYC_cmdPicking
        '
        Me.LYC_cmdPicking.Control = Me.cmdPicking
        Me.LYC_cmdPicking.CustomizationFormText = "LayoutControlItem7"
        Me.LYC_cmdPicking.Location = New System.Drawing.Point(149, 152)
        Me.LYC_cmdPicking.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdPicking.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdPicking.Name = "LYC_cmdPicking"
        Me.LYC_cmdPicking.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdPicking.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdPicking.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdPicking.Text = "LayoutControlItem7"
        Me.LYC_cmdPicking.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdPicking.TextToControlDistance = 0
        Me.LYC_cmdPicking.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.lblLineC3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(229, 184)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(0, 6)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(36, 5)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LYC_cmdPacking
        '
        Me.LYC_cmdPacking.Control = Me.cmdPacking
        Me.LYC_cmdPacking.CustomizationFormText = "LayoutControlItem9"
        Me.LYC_cmdPacking.Location = New System.Drawing.Point(265, 152)
        Me.LYC_cmdPacking.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdPacking.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdPacking.Name = "LYC_cmdPacking"
        Me.LYC_cmdPacking.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdPacking.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdPacking.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdPacking.Text = "LayoutControlItem9"
        Me.LYC_cmdPacking.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdPacking.TextToControlDistance = 0
        Me.LYC_cmdPacking.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.lblLineC4
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(345, 184)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(0, 6)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(35, 5)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LYC_cmdShip
        '
        Me.LYC_cmdShip.Control = Me.cmdShip
        Me.LYC_cmdShip.CustomizationFormText = "LayoutControlItem11"
        Me.LYC_cmdShip.Location = New System.Drawing.Point(380, 152)
        Me.LYC_cmdShip.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdShip.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdShip.Name = "LYC_cmdShip"
        Me.LYC_cmdShip.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdShip.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdShip.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdShip.Text = "LayoutControlItem11"
        Me.LYC_cmdShip.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdShip.TextToControlDistance = 0
        Me.LYC_cmdShip.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.lblLineC6
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(181, 222)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(5, 34)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.lblLineC5
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(181, 256)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(0, 6)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(356, 5)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.lblLineC8
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(371, 261)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(5, 40)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LYC_cmdCashSales
        '
        Me.LYC_cmdCashSales.Control = Me.cmdCashSales
        Me.LYC_cmdCashSales.CustomizationFormText = "LayoutControlItem15"
        Me.LYC_cmdCashSales.Location = New System.Drawing.Point(37, 301)
        Me.LYC_cmdCashSales.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdCashSales.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdCashSales.Name = "LYC_cmdCashSales"
        Me.LYC_cmdCashSales.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdCashSales.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdCashSales.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdCashSales.Text = "LayoutControlItem15"
        Me.LYC_cmdCashSales.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdCashSales.TextToControlDistance = 0
        Me.LYC_cmdCashSales.TextVisible = False
        '
        'LYC_cmdDO
        '
        Me.LYC_cmdDO.Control = Me.cmdDO
        Me.LYC_cmdDO.CustomizationFormText = "LayoutControlItem16"
        Me.LYC_cmdDO.Location = New System.Drawing.Point(209, 301)
        Me.LYC_cmdDO.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdDO.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdDO.Name = "LYC_cmdDO"
        Me.LYC_cmdDO.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdDO.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdDO.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdDO.Text = "LayoutControlItem16"
        Me.LYC_cmdDO.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdDO.TextToControlDistance = 0
        Me.LYC_cmdDO.TextVisible = False
        '
        'LYC_cmdInv
        '
        Me.LYC_cmdInv.Control = Me.cmdInv
        Me.LYC_cmdInv.CustomizationFormText = "LayoutControlItem17"
        Me.LYC_cmdInv.Location = New System.Drawing.Point(333, 301)
        Me.LYC_cmdInv.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdInv.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdInv.Name = "LYC_cmdInv"
        Me.LYC_cmdInv.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdInv.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdInv.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdInv.Text = "LayoutControlItem17"
        Me.LYC_cmdInv.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdInv.TextToControlDistance = 0
        Me.LYC_cmdInv.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.lblLineC10
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(532, 261)
        Me.LayoutControlItem18.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem18.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem18.Size = New System.Drawing.Size(5, 40)
        Me.LayoutControlItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LYC_cmdReceivePay
        '
        Me.LYC_cmdReceivePay.Control = Me.cmdReceivePay
        Me.LYC_cmdReceivePay.CustomizationFormText = "LayoutControlItem19"
        Me.LYC_cmdReceivePay.Location = New System.Drawing.Point(497, 301)
        Me.LYC_cmdReceivePay.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdReceivePay.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdReceivePay.Name = "LYC_cmdReceivePay"
        Me.LYC_cmdReceivePay.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdReceivePay.Size = New System.Drawing.Size(80, 70)
        Me.LYC_cmdReceivePay.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdReceivePay.Text = "LayoutControlItem19"
        Me.LYC_cmdReceivePay.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdReceivePay.TextToControlDistance = 0
        Me.LYC_cmdReceivePay.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.lblLineC7
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(532, 222)
        Me.LayoutControlItem20.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem20.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(5, 34)
        Me.LayoutControlItem20.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LYC_cmdSalesReturn
        '
        Me.LYC_cmdSalesReturn.Control = Me.cmdSalesReturn
        Me.LYC_cmdSalesReturn.CustomizationFormText = "LayoutControlItem21"
        Me.LYC_cmdSalesReturn.Location = New System.Drawing.Point(497, 152)
        Me.LYC_cmdSalesReturn.MaxSize = New System.Drawing.Size(112, 98)
        Me.LYC_cmdSalesReturn.MinSize = New System.Drawing.Size(1, 1)
        Me.LYC_cmdSalesReturn.Name = "LYC_cmdSalesReturn"
        Me.LYC_cmdSalesReturn.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LYC_cmdSalesReturn.Size = New System.Drawing.Size(79, 70)
        Me.LYC_cmdSalesReturn.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LYC_cmdSalesReturn.Text = "LayoutControlItem21"
        Me.LYC_cmdSalesReturn.TextSize = New System.Drawing.Size(0, 0)
        Me.LYC_cmdSalesReturn.TextToControlDistance = 0
        Me.LYC_cmdSalesReturn.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.LabelControl1
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(245, 261)
        Me.LayoutControlItem25.MaxSize = New System.Drawing.Size(6, 0)
        Me.LayoutControlItem25.MinSize = New System.Drawing.Size(1, 1)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlItem25.Size = New System.Drawing.Size(5, 40)
        Me.LayoutControlItem25.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem25.Text = "LayoutControlItem24"
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'lycUnconfirmOrder
        '
        Me.lycUnconfirmOrder.Control = Me.UserCtrlOrder
        Me.lycUnconfirmOrder.CustomizationFormText = "LayoutControlItem23"
        Me.lycUnconfirmOrder.Location = New System.Drawing.Point(631, 81)
        Me.lycUnconfirmOrder.MaxSize = New System.Drawing.Size(210, 77)
        Me.lycUnconfirmOrder.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnconfirmOrder.Name = "lycUnconfirmOrder"
        Me.lycUnconfirmOrder.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnconfirmOrder.Size = New System.Drawing.Size(210, 57)
        Me.lycUnconfirmOrder.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnconfirmOrder.Text = "LayoutControlItem23"
        Me.lycUnconfirmOrder.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnconfirmOrder.TextToControlDistance = 0
        Me.lycUnconfirmOrder.TextVisible = False
        '
        'lycUndelivered
        '
        Me.lycUndelivered.Control = Me.UserCtrlDeliver
        Me.lycUndelivered.CustomizationFormText = "LayoutControlItem22"
        Me.lycUndelivered.Location = New System.Drawing.Point(631, 138)
        Me.lycUndelivered.MaxSize = New System.Drawing.Size(210, 77)
        Me.lycUndelivered.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUndelivered.Name = "lycUndelivered"
        Me.lycUndelivered.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUndelivered.Size = New System.Drawing.Size(210, 57)
        Me.lycUndelivered.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUndelivered.Text = "LayoutControlItem22"
        Me.lycUndelivered.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUndelivered.TextToControlDistance = 0
        Me.lycUndelivered.TextVisible = False
        '
        'lycUnpicked
        '
        Me.lycUnpicked.Control = Me.UserCtrlPick
        Me.lycUnpicked.CustomizationFormText = "LayoutControlItem21"
        Me.lycUnpicked.Location = New System.Drawing.Point(631, 195)
        Me.lycUnpicked.MaxSize = New System.Drawing.Size(210, 77)
        Me.lycUnpicked.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUnpicked.Name = "lycUnpicked"
        Me.lycUnpicked.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUnpicked.Size = New System.Drawing.Size(210, 57)
        Me.lycUnpicked.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUnpicked.Text = "LayoutControlItem21"
        Me.lycUnpicked.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUnpicked.TextToControlDistance = 0
        Me.lycUnpicked.TextVisible = False
        '
        'lycUserCtrlInvoice
        '
        Me.lycUserCtrlInvoice.Control = Me.UserCtrlInvoice
        Me.lycUserCtrlInvoice.CustomizationFormText = "LayoutControlItem23"
        Me.lycUserCtrlInvoice.Location = New System.Drawing.Point(631, 252)
        Me.lycUserCtrlInvoice.MaxSize = New System.Drawing.Size(210, 77)
        Me.lycUserCtrlInvoice.MinSize = New System.Drawing.Size(1, 1)
        Me.lycUserCtrlInvoice.Name = "lycUserCtrlInvoice"
        Me.lycUserCtrlInvoice.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.lycUserCtrlInvoice.Size = New System.Drawing.Size(210, 57)
        Me.lycUserCtrlInvoice.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycUserCtrlInvoice.Text = "LayoutControlItem23"
        Me.lycUserCtrlInvoice.TextSize = New System.Drawing.Size(0, 0)
        Me.lycUserCtrlInvoice.TextToControlDistance = 0
        Me.lycUserCtrlInvoice.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.Label1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(631, 47)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(210, 34)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'XtraUserCtrlSalesMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelControl1)
        Me.LookAndFeel.SkinName = "Money Twins"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraUserCtrlSalesMenu"
        Me.Size = New System.Drawing.Size(859, 529)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdSalesQuote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdSO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdPicking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdPacking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdShip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdCashSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdDO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdReceivePay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LYC_cmdSalesReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnconfirmOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUndelivered, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUnpicked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycUserCtrlInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

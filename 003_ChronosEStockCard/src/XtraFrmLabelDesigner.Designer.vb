Partial Class XtraFrmLabelDesigner
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmLabelDesigner))
        Me.cmbPaperOrientation = New DevExpress.XtraEditors.ComboBoxEdit
        Me.XtraFrmLabelDesignerConvertedLayout = New DevExpress.XtraLayout.LayoutControl
        Me.XtraScrollableControl2 = New DevExpress.XtraEditors.XtraScrollableControl
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl
        Me.PCanvasLabel = New Chronos.CPM.Controls.PCanvas
        Me.cmdRemovePic = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSetPicture = New DevExpress.XtraEditors.SimpleButton
        Me.PPictureBox1 = New Chronos.CPM.Controls.PPictureBox
        Me.cmbPrinter = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtLabelName = New DevExpress.XtraEditors.TextEdit
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPreview = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.PTextBox1 = New Chronos.CPM.Controls.PTextBox
        Me.OperationLookupEdit = New DevExpress.XtraEditors.LookUpEdit
        Me.FontType = New DevExpress.XtraEditors.FontEdit
        Me.PrintItemLookupEdit = New DevExpress.XtraEditors.LookUpEdit
        Me.MemoFreeText = New DevExpress.XtraEditors.MemoEdit
        Me.cmbOrientation = New DevExpress.XtraEditors.ComboBoxEdit
        Me.NMCharLength = New DevExpress.XtraEditors.SpinEdit
        Me.txtFontSize = New DevExpress.XtraEditors.TextEdit
        Me.cmbPrinterPaper = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.TabControlGroupProperties = New DevExpress.XtraLayout.TabbedControlGroup
        Me.GroupTabProperties = New DevExpress.XtraLayout.LayoutControlGroup
        Me.FontTypeitem = New DevExpress.XtraLayout.LayoutControlItem
        Me.PrintItemLookupEdititem = New DevExpress.XtraLayout.LayoutControlItem
        Me.MemoFreeTextitem = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmbOrientationitem = New DevExpress.XtraLayout.LayoutControlItem
        Me.NMCharLengthitem = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtFontSizeitem = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.GroupTabPicProperties = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LabelPreviewDialog = New System.Windows.Forms.PrintPreviewDialog
        CType(Me.cmbPaperOrientation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraFrmLabelDesignerConvertedLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraFrmLabelDesignerConvertedLayout.SuspendLayout()
        Me.XtraScrollableControl2.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.cmbPrinter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLabelName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OperationLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoFreeText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrientation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NMCharLength.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFontSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPrinterPaper.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControlGroupProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupTabProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FontTypeitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintItemLookupEdititem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoFreeTextitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbOrientationitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NMCharLengthitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFontSizeitem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupTabPicProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbPaperOrientation
        '
        Me.cmbPaperOrientation.EnterMoveNextControl = True
        Me.cmbPaperOrientation.Location = New System.Drawing.Point(742, 96)
        Me.cmbPaperOrientation.Name = "cmbPaperOrientation"
        Me.cmbPaperOrientation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPaperOrientation.Properties.Items.AddRange(New Object() {"Portrait", "Landscape"})
        Me.cmbPaperOrientation.Size = New System.Drawing.Size(264, 20)
        Me.cmbPaperOrientation.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmbPaperOrientation.TabIndex = 9
        '
        'XtraFrmLabelDesignerConvertedLayout
        '
        Me.XtraFrmLabelDesignerConvertedLayout.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.XtraFrmLabelDesignerConvertedLayout.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.XtraFrmLabelDesignerConvertedLayout.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.XtraFrmLabelDesignerConvertedLayout.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.XtraScrollableControl2)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmdRemovePic)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmdSetPicture)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.PPictureBox1)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmbPrinter)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.txtLabelName)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmdSave)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmdClose)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmdPreview)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmdClear)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.PTextBox1)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.OperationLookupEdit)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmbPaperOrientation)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.FontType)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.PrintItemLookupEdit)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.MemoFreeText)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmbOrientation)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.NMCharLength)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.txtFontSize)
        Me.XtraFrmLabelDesignerConvertedLayout.Controls.Add(Me.cmbPrinterPaper)
        Me.XtraFrmLabelDesignerConvertedLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.XtraFrmLabelDesignerConvertedLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraFrmLabelDesignerConvertedLayout.Location = New System.Drawing.Point(0, 0)
        Me.XtraFrmLabelDesignerConvertedLayout.LookAndFeel.SkinName = "The Asphalt World"
        Me.XtraFrmLabelDesignerConvertedLayout.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraFrmLabelDesignerConvertedLayout.Name = "XtraFrmLabelDesignerConvertedLayout"
        Me.XtraFrmLabelDesignerConvertedLayout.Root = Me.LayoutControlGroup1
        Me.XtraFrmLabelDesignerConvertedLayout.Size = New System.Drawing.Size(1016, 734)
        Me.XtraFrmLabelDesignerConvertedLayout.TabIndex = 20
        '
        'XtraScrollableControl2
        '
        Me.XtraScrollableControl2.Controls.Add(Me.XtraScrollableControl1)
        Me.XtraScrollableControl2.Location = New System.Drawing.Point(218, 148)
        Me.XtraScrollableControl2.Name = "XtraScrollableControl2"
        Me.XtraScrollableControl2.Size = New System.Drawing.Size(511, 544)
        Me.XtraScrollableControl2.TabIndex = 44
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.PCanvasLabel)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(511, 544)
        Me.XtraScrollableControl1.TabIndex = 43
        '
        'PCanvasLabel
        '
        Me.PCanvasLabel.AllowDrop = True
        Me.PCanvasLabel.AutoSize = True
        Me.PCanvasLabel.BackColor = System.Drawing.Color.White
        Me.PCanvasLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PCanvasLabel.Location = New System.Drawing.Point(3, 3)
        Me.PCanvasLabel.Name = "PCanvasLabel"
        Me.PCanvasLabel.Selected = Nothing
        Me.PCanvasLabel.Size = New System.Drawing.Size(505, 524)
        Me.PCanvasLabel.TabIndex = 0
        '
        'cmdRemovePic
        '
        Me.cmdRemovePic.Location = New System.Drawing.Point(749, 193)
        Me.cmdRemovePic.Name = "cmdRemovePic"
        Me.cmdRemovePic.Size = New System.Drawing.Size(248, 22)
        Me.cmdRemovePic.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmdRemovePic.TabIndex = 42
        Me.cmdRemovePic.Text = "Remove Picture"
        '
        'cmdSetPicture
        '
        Me.cmdSetPicture.Location = New System.Drawing.Point(749, 160)
        Me.cmdSetPicture.Name = "cmdSetPicture"
        Me.cmdSetPicture.Size = New System.Drawing.Size(248, 22)
        Me.cmdSetPicture.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmdSetPicture.TabIndex = 41
        Me.cmdSetPicture.Text = "Set Picture"
        '
        'PPictureBox1
        '
        Me.PPictureBox1.BackColor = System.Drawing.SystemColors.Desktop
        Me.PPictureBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PPictureBox1.Location = New System.Drawing.Point(11, 244)
        Me.PPictureBox1.mode = Chronos.CPM.Controls.PPictureBox.Operation_Mode.Design
        Me.PPictureBox1.Name = "PPictureBox1"
        Me.PPictureBox1.Size = New System.Drawing.Size(193, 107)
        Me.PPictureBox1.TabIndex = 40
        '
        'cmbPrinter
        '
        Me.cmbPrinter.EnterMoveNextControl = True
        Me.cmbPrinter.Location = New System.Drawing.Point(11, 96)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPrinter.Size = New System.Drawing.Size(413, 20)
        Me.cmbPrinter.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmbPrinter.TabIndex = 39
        '
        'txtLabelName
        '
        Me.txtLabelName.EnterMoveNextControl = True
        Me.txtLabelName.Location = New System.Drawing.Point(435, 47)
        Me.txtLabelName.Name = "txtLabelName"
        Me.txtLabelName.Size = New System.Drawing.Size(571, 20)
        Me.txtLabelName.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.txtLabelName.TabIndex = 38
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(820, 703)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.Text = "&Save"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(920, 703)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "&Close"
        '
        'cmdPreview
        '
        Me.cmdPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdPreview.Location = New System.Drawing.Point(108, 703)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(89, 24)
        Me.cmdPreview.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmdPreview.TabIndex = 13
        Me.cmdPreview.Text = "&Preview"
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Location = New System.Drawing.Point(8, 703)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(89, 24)
        Me.cmdClear.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmdClear.TabIndex = 12
        Me.cmdClear.Text = "&Clear"
        '
        'PTextBox1
        '
        Me.PTextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PTextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PTextBox1.Location = New System.Drawing.Point(11, 151)
        Me.PTextBox1.mode = Chronos.CPM.Controls.PTextBox.Operation_Mode.Design
        Me.PTextBox1.MultiLine = False
        Me.PTextBox1.Name = "PTextBox1"
        Me.PTextBox1.Size = New System.Drawing.Size(193, 64)
        Me.PTextBox1.TabIndex = 0
        Me.PTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OperationLookupEdit
        '
        Me.OperationLookupEdit.EditValue = ""
        Me.OperationLookupEdit.EnterMoveNextControl = True
        Me.OperationLookupEdit.Location = New System.Drawing.Point(11, 47)
        Me.OperationLookupEdit.Name = "OperationLookupEdit"
        Me.OperationLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.OperationLookupEdit.Properties.NullText = ""
        Me.OperationLookupEdit.Properties.PopupWidth = 400
        Me.OperationLookupEdit.Size = New System.Drawing.Size(413, 20)
        Me.OperationLookupEdit.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.OperationLookupEdit.TabIndex = 12
        '
        'FontType
        '
        Me.FontType.EnterMoveNextControl = True
        Me.FontType.Location = New System.Drawing.Point(843, 284)
        Me.FontType.Name = "FontType"
        Me.FontType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FontType.Size = New System.Drawing.Size(154, 20)
        Me.FontType.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.FontType.TabIndex = 37
        '
        'PrintItemLookupEdit
        '
        Me.PrintItemLookupEdit.EditValue = ""
        Me.PrintItemLookupEdit.EnterMoveNextControl = True
        Me.PrintItemLookupEdit.Location = New System.Drawing.Point(843, 160)
        Me.PrintItemLookupEdit.Name = "PrintItemLookupEdit"
        Me.PrintItemLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.PrintItemLookupEdit.Properties.NullText = ""
        Me.PrintItemLookupEdit.Properties.PopupWidth = 400
        Me.PrintItemLookupEdit.Size = New System.Drawing.Size(154, 20)
        Me.PrintItemLookupEdit.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.PrintItemLookupEdit.TabIndex = 36
        '
        'MemoFreeText
        '
        Me.MemoFreeText.EnterMoveNextControl = True
        Me.MemoFreeText.Location = New System.Drawing.Point(843, 315)
        Me.MemoFreeText.Name = "MemoFreeText"
        Me.MemoFreeText.Size = New System.Drawing.Size(154, 263)
        Me.MemoFreeText.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.MemoFreeText.TabIndex = 29
        '
        'cmbOrientation
        '
        Me.cmbOrientation.EnterMoveNextControl = True
        Me.cmbOrientation.Location = New System.Drawing.Point(843, 253)
        Me.cmbOrientation.Name = "cmbOrientation"
        Me.cmbOrientation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbOrientation.Properties.Items.AddRange(New Object() {"Landscape", "Portrait"})
        Me.cmbOrientation.Size = New System.Drawing.Size(154, 20)
        Me.cmbOrientation.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmbOrientation.TabIndex = 23
        '
        'NMCharLength
        '
        Me.NMCharLength.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NMCharLength.EnterMoveNextControl = True
        Me.NMCharLength.Location = New System.Drawing.Point(843, 222)
        Me.NMCharLength.Name = "NMCharLength"
        Me.NMCharLength.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NMCharLength.Size = New System.Drawing.Size(154, 20)
        Me.NMCharLength.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.NMCharLength.TabIndex = 21
        '
        'txtFontSize
        '
        Me.txtFontSize.EnterMoveNextControl = True
        Me.txtFontSize.Location = New System.Drawing.Point(843, 191)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(154, 20)
        Me.txtFontSize.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.txtFontSize.TabIndex = 19
        '
        'cmbPrinterPaper
        '
        Me.cmbPrinterPaper.EnterMoveNextControl = True
        Me.cmbPrinterPaper.Location = New System.Drawing.Point(435, 96)
        Me.cmbPrinterPaper.Name = "cmbPrinterPaper"
        Me.cmbPrinterPaper.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPrinterPaper.Size = New System.Drawing.Size(296, 20)
        Me.cmbPrinterPaper.StyleController = Me.XtraFrmLabelDesignerConvertedLayout
        Me.cmbPrinterPaper.TabIndex = 7
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1016, 734)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Main Control Holder"
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlGroup5, Me.LayoutControlGroup6, Me.EmptySpaceItem2, Me.TabControlGroupProperties, Me.LayoutControlGroup3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1012, 730)
        Me.LayoutControlGroup2.Text = "Main Control Holder"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdSave
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(812, 695)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.Name = "LayoutControlItem1"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem1"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdClose
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(912, 695)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.Name = "LayoutControlItem2"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem2"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdPreview
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(100, 695)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.Name = "LayoutControlItem3"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = "LayoutControlItem3"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdClear
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 695)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.Name = "LayoutControlItem4"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "LayoutControlItem4"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup5.CustomizationFormText = "Understand Label Design"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.EmptySpaceItem1, Me.LayoutControlItem14, Me.EmptySpaceItem4})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 122)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(210, 573)
        Me.LayoutControlGroup5.Text = "UNDERSTAND LABEL DESIGN"
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.PTextBox1
        Me.LayoutControlItem15.CustomizationFormText = "Header | Company Name"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(204, 75)
        Me.LayoutControlItem15.Text = "Header | Company Name"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "Body | It's free text"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 211)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(204, 61)
        Me.EmptySpaceItem1.Text = "Body | It's free text"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.PPictureBox1
        Me.LayoutControlItem14.CustomizationFormText = "Footer | Barcode"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 75)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(204, 136)
        Me.LayoutControlItem14.Text = "Footer | Barcode"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(89, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 272)
        Me.EmptySpaceItem4.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(204, 277)
        Me.EmptySpaceItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup6.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup6.CustomizationFormText = "Select it and double click to change property or drag from left Panel."
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(1012, 122)
        Me.LayoutControlGroup6.Text = "At your option you can choose any parameter. Your Label will be auto resize and p" & _
            "roperly customize it."
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.OperationLookupEdit
        Me.LayoutControlItem16.CustomizationFormText = "PRINT ITEM - UOM----"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(424, 49)
        Me.LayoutControlItem16.Text = "PRINT ITEM - UOM----"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cmbPaperOrientation
        Me.LayoutControlItem17.CustomizationFormText = "PRINTER PAPER ORIENT"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(731, 49)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(275, 49)
        Me.LayoutControlItem17.Text = "PRINTER PAPER ORIENT"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cmbPrinterPaper
        Me.LayoutControlItem18.CustomizationFormText = "PRINTER PAPER NAME"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(424, 49)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(307, 49)
        Me.LayoutControlItem18.Text = "PAPER NAME (SIZE)"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.txtLabelName
        Me.LayoutControlItem19.CustomizationFormText = "PRINT NAME"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(424, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(582, 49)
        Me.LayoutControlItem19.Text = "LABEL's NAME"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(89, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.cmbPrinter
        Me.LayoutControlItem20.CustomizationFormText = "PRINTER NAME"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 49)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(424, 49)
        Me.LayoutControlItem20.Text = "PRINTER NAME"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(89, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(200, 695)
        Me.EmptySpaceItem2.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(612, 35)
        Me.EmptySpaceItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabControlGroupProperties
        '
        Me.TabControlGroupProperties.CustomizationFormText = "PROPERTIES - CONTROL"
        Me.TabControlGroupProperties.Location = New System.Drawing.Point(732, 122)
        Me.TabControlGroupProperties.Name = "TabControlGroupProperties"
        Me.TabControlGroupProperties.SelectedTabPage = Me.GroupTabProperties
        Me.TabControlGroupProperties.SelectedTabPageIndex = 0
        Me.TabControlGroupProperties.Size = New System.Drawing.Size(280, 573)
        Me.TabControlGroupProperties.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.GroupTabProperties, Me.GroupTabPicProperties})
        Me.TabControlGroupProperties.Text = "Properties"
        '
        'GroupTabProperties
        '
        Me.GroupTabProperties.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupTabProperties.AppearanceGroup.Options.UseFont = True
        Me.GroupTabProperties.CustomizationFormText = "PROPERTIES - PAGE 1"
        Me.GroupTabProperties.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.FontTypeitem, Me.PrintItemLookupEdititem, Me.MemoFreeTextitem, Me.cmbOrientationitem, Me.NMCharLengthitem, Me.txtFontSizeitem, Me.EmptySpaceItem3})
        Me.GroupTabProperties.Location = New System.Drawing.Point(0, 0)
        Me.GroupTabProperties.Name = "GroupTabProperties"
        Me.GroupTabProperties.Size = New System.Drawing.Size(259, 531)
        Me.GroupTabProperties.Text = "Controls"
        '
        'FontTypeitem
        '
        Me.FontTypeitem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.FontTypeitem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.FontTypeitem.Control = Me.FontType
        Me.FontTypeitem.CustomizationFormText = "LayoutControlItem39"
        Me.FontTypeitem.Location = New System.Drawing.Point(0, 124)
        Me.FontTypeitem.Name = "FontTypeitem"
        Me.FontTypeitem.Size = New System.Drawing.Size(259, 31)
        Me.FontTypeitem.Text = "FONT TYPE"
        Me.FontTypeitem.TextLocation = DevExpress.Utils.Locations.Left
        Me.FontTypeitem.TextSize = New System.Drawing.Size(89, 13)
        '
        'PrintItemLookupEdititem
        '
        Me.PrintItemLookupEdititem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.PrintItemLookupEdititem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.PrintItemLookupEdititem.Control = Me.PrintItemLookupEdit
        Me.PrintItemLookupEdititem.CustomizationFormText = "LayoutControlItem38"
        Me.PrintItemLookupEdititem.Location = New System.Drawing.Point(0, 0)
        Me.PrintItemLookupEdititem.Name = "PrintItemLookupEdititem"
        Me.PrintItemLookupEdititem.Size = New System.Drawing.Size(259, 31)
        Me.PrintItemLookupEdititem.Text = "PRINT ITEM"
        Me.PrintItemLookupEdititem.TextLocation = DevExpress.Utils.Locations.Left
        Me.PrintItemLookupEdititem.TextSize = New System.Drawing.Size(89, 13)
        '
        'MemoFreeTextitem
        '
        Me.MemoFreeTextitem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.MemoFreeTextitem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.MemoFreeTextitem.Control = Me.MemoFreeText
        Me.MemoFreeTextitem.CustomizationFormText = "LayoutControlItem36"
        Me.MemoFreeTextitem.Location = New System.Drawing.Point(0, 155)
        Me.MemoFreeTextitem.Name = "MemoFreeTextitem"
        Me.MemoFreeTextitem.Size = New System.Drawing.Size(259, 274)
        Me.MemoFreeTextitem.Text = "FREE TEXT"
        Me.MemoFreeTextitem.TextLocation = DevExpress.Utils.Locations.Left
        Me.MemoFreeTextitem.TextSize = New System.Drawing.Size(89, 13)
        '
        'cmbOrientationitem
        '
        Me.cmbOrientationitem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.cmbOrientationitem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmbOrientationitem.Control = Me.cmbOrientation
        Me.cmbOrientationitem.CustomizationFormText = "LayoutControlItem12"
        Me.cmbOrientationitem.Location = New System.Drawing.Point(0, 93)
        Me.cmbOrientationitem.Name = "cmbOrientationitem"
        Me.cmbOrientationitem.Size = New System.Drawing.Size(259, 31)
        Me.cmbOrientationitem.Text = "ORIENTATION"
        Me.cmbOrientationitem.TextLocation = DevExpress.Utils.Locations.Left
        Me.cmbOrientationitem.TextSize = New System.Drawing.Size(89, 13)
        '
        'NMCharLengthitem
        '
        Me.NMCharLengthitem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.NMCharLengthitem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.NMCharLengthitem.Control = Me.NMCharLength
        Me.NMCharLengthitem.CustomizationFormText = "LayoutControlItem6"
        Me.NMCharLengthitem.Location = New System.Drawing.Point(0, 62)
        Me.NMCharLengthitem.Name = "NMCharLengthitem"
        Me.NMCharLengthitem.Size = New System.Drawing.Size(259, 31)
        Me.NMCharLengthitem.Text = "FREE TEXT MAX CHAR LENGTH"
        Me.NMCharLengthitem.TextLocation = DevExpress.Utils.Locations.Left
        Me.NMCharLengthitem.TextSize = New System.Drawing.Size(89, 13)
        '
        'txtFontSizeitem
        '
        Me.txtFontSizeitem.AppearanceItemCaption.Options.UseTextOptions = True
        Me.txtFontSizeitem.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.txtFontSizeitem.Control = Me.txtFontSize
        Me.txtFontSizeitem.CustomizationFormText = "LayoutControlItem3"
        Me.txtFontSizeitem.Location = New System.Drawing.Point(0, 31)
        Me.txtFontSizeitem.Name = "txtFontSizeitem"
        Me.txtFontSizeitem.Size = New System.Drawing.Size(259, 31)
        Me.txtFontSizeitem.Text = "FONT SIZE"
        Me.txtFontSizeitem.TextLocation = DevExpress.Utils.Locations.Left
        Me.txtFontSizeitem.TextSize = New System.Drawing.Size(89, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 429)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(259, 102)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'GroupTabPicProperties
        '
        Me.GroupTabPicProperties.CustomizationFormText = "PICTURE DISPLAY"
        Me.GroupTabPicProperties.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem5, Me.LayoutControlItem2})
        Me.GroupTabPicProperties.Location = New System.Drawing.Point(0, 0)
        Me.GroupTabPicProperties.Name = "GroupTabPicProperties"
        Me.GroupTabPicProperties.Size = New System.Drawing.Size(259, 531)
        Me.GroupTabPicProperties.Text = "PICTURE DISPLAY"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdSetPicture
        Me.LayoutControlItem1.CustomizationFormText = "Set Picture From Folder"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(259, 33)
        Me.LayoutControlItem1.Text = "Set Picture From Folder"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 66)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(259, 465)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdRemovePic
        Me.LayoutControlItem2.CustomizationFormText = "Remove Picture from Control"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 33)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(259, 33)
        Me.LayoutControlItem2.Text = "Remove Picture from Control"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Label's Area  ----   Working Space"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(210, 122)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(522, 573)
        Me.LayoutControlGroup3.Text = "LABEL DESIGN AREA"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.XtraScrollableControl2
        Me.LayoutControlItem8.CustomizationFormText = "CONTROL CONTAINER"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(516, 549)
        Me.LayoutControlItem8.Text = "CONTROL CONTAINER"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "The Asphalt World"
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
        'XtraFrmLabelDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.XtraFrmLabelDesignerConvertedLayout)
        Me.LookAndFeel.SkinName = "The Asphalt World"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmLabelDesigner"
        Me.Text = "eStockCard : Label's Designer"
        CType(Me.cmbPaperOrientation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraFrmLabelDesignerConvertedLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraFrmLabelDesignerConvertedLayout.ResumeLayout(False)
        Me.XtraScrollableControl2.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.XtraScrollableControl1.PerformLayout()
        CType(Me.cmbPrinter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLabelName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OperationLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoFreeText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrientation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NMCharLength.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFontSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPrinterPaper.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControlGroupProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupTabProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FontTypeitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintItemLookupEdititem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoFreeTextitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbOrientationitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NMCharLengthitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFontSizeitem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupTabPicProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

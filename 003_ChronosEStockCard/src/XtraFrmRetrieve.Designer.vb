Partial Class XtraFrmRetrieve
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmRetrieve))
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlOUTSearchInfo = New DevExpress.XtraLayout.LayoutControl()
        Me.CMultipleScanStock = New Chronos.EStockCard.CMultipleScan()
        Me.PicItem = New DevExpress.XtraEditors.PictureEdit()
        Me.ItemLookupEdit = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCustomizeSearchInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton()
        Me.lblSearchInfo = New DevExpress.XtraEditors.LabelControl()
        Me.cmdAddInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdASearch = New DevExpress.XtraEditors.SimpleButton()
        Me.lcItemPicture = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroupSearchInfo = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlOUTCustom = New DevExpress.XtraLayout.LayoutControl()
        Me.btnCustomizeAddInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.GridControlStock = New DevExpress.XtraGrid.GridControl()
        Me.GridViewStockResult = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdReprint = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAgain = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrintList = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroupStockResult = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        CType(Me.LayoutControlOUTSearchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlOUTSearchInfo.SuspendLayout()
        CType(Me.PicItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcItemPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupSearchInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlOUTCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlOUTCustom.SuspendLayout()
        CType(Me.GridControlStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewStockResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupStockResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSearch
        '
        Me.cmdSearch.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.cmdSearch.Appearance.Options.UseFont = True
        Me.cmdSearch.Appearance.Options.UseForeColor = True
        Me.cmdSearch.Location = New System.Drawing.Point(176, 146)
        Me.cmdSearch.Name = ""
        Me.cmdSearch.Size = New System.Drawing.Size(136, 32)
        Me.cmdSearch.StyleController = Me.LayoutControlOUTSearchInfo
        Me.cmdSearch.TabIndex = 3
        Me.cmdSearch.Text = ""
        '
        'LayoutControlOUTSearchInfo
        '
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.CMultipleScanStock)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.PicItem)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.ItemLookupEdit)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.Label2)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.btnCustomizeSearchInfo)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.cmdMultipleItem)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.lblSearchInfo)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.cmdAddInfo)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.cmdSearch)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.Label1)
        Me.LayoutControlOUTSearchInfo.Controls.Add(Me.cmdASearch)
        Me.LayoutControlOUTSearchInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlOUTSearchInfo.Dock = System.Windows.Forms.DockStyle.Left
        Me.LayoutControlOUTSearchInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lcItemPicture})
        Me.LayoutControlOUTSearchInfo.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlOUTSearchInfo.LookAndFeel.SkinName = ""
        Me.LayoutControlOUTSearchInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlOUTSearchInfo.Name = ""
        Me.LayoutControlOUTSearchInfo.Root = Me.LayoutControlGroup3
        Me.LayoutControlOUTSearchInfo.Size = New System.Drawing.Size(300, 543)
        Me.LayoutControlOUTSearchInfo.TabIndex = 10
        Me.LayoutControlOUTSearchInfo.Text = ""
        '
        'CMultipleScanStock
        '
        Me.CMultipleScanStock.Location = New System.Drawing.Point(13, 231)
        Me.CMultipleScanStock.Name = ""
        Me.CMultipleScanStock.OUTStockResult = Nothing
        Me.CMultipleScanStock.Size = New System.Drawing.Size(312, 155)
        Me.CMultipleScanStock.TabIndex = 24
        '
        'PicItem
        '
        Me.PicItem.Location = New System.Drawing.Point(156, 96)
        Me.PicItem.Name = ""
        Me.PicItem.Properties.ShowMenu = False
        Me.PicItem.Size = New System.Drawing.Size(134, 108)
        Me.PicItem.StyleController = Me.LayoutControlOUTSearchInfo
        Me.PicItem.TabIndex = 23
        '
        'ItemLookupEdit
        '
        Me.ItemLookupEdit.EditValue = ""
        Me.ItemLookupEdit.Location = New System.Drawing.Point(104, 113)
        Me.ItemLookupEdit.Name = ""
        Me.ItemLookupEdit.Properties.Appearance.Font = New System.Drawing.Font("", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemLookupEdit.Properties.Appearance.Options.UseFont = True
        Me.ItemLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ItemLookupEdit.Properties.ImmediatePopup = True
        Me.ItemLookupEdit.Properties.NullText = ""
        Me.ItemLookupEdit.Properties.PopupFormMinSize = New System.Drawing.Size(600, 200)
        Me.ItemLookupEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ItemLookupEdit.Properties.View = Me.GridLookUpEdit1View
        Me.ItemLookupEdit.Size = New System.Drawing.Size(168, 25)
        Me.ItemLookupEdit.StyleController = Me.LayoutControlOUTSearchInfo
        Me.ItemLookupEdit.TabIndex = 22
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = ""
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(13, 451)
        Me.Label2.Name = ""
        Me.Label2.Size = New System.Drawing.Size(53, 27)
        Me.Label2.TabIndex = 21
        '
        'btnCustomizeSearchInfo
        '
        Me.btnCustomizeSearchInfo.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.btnCustomizeSearchInfo.Location = New System.Drawing.Point(16, 485)
        Me.btnCustomizeSearchInfo.Name = ""
        Me.btnCustomizeSearchInfo.Size = New System.Drawing.Size(30, 25)
        Me.btnCustomizeSearchInfo.StyleController = Me.LayoutControlOUTSearchInfo
        Me.btnCustomizeSearchInfo.TabIndex = 16
        Me.btnCustomizeSearchInfo.TabStop = False
        Me.btnCustomizeSearchInfo.ToolTip = ""
        Me.btnCustomizeSearchInfo.ToolTipTitle = ""
        '
        'cmdMultipleItem
        '
        Me.cmdMultipleItem.Location = New System.Drawing.Point(276, 113)
        Me.cmdMultipleItem.Name = ""
        Me.cmdMultipleItem.Size = New System.Drawing.Size(36, 29)
        Me.cmdMultipleItem.StyleController = Me.LayoutControlOUTSearchInfo
        Me.cmdMultipleItem.TabIndex = 19
        Me.cmdMultipleItem.Text = ""
        '
        'lblSearchInfo
        '
        Me.lblSearchInfo.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSearchInfo.Appearance.BackColor2 = System.Drawing.Color.AliceBlue
        Me.lblSearchInfo.Appearance.BorderColor = System.Drawing.Color.LightSteelBlue
        Me.lblSearchInfo.Appearance.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchInfo.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblSearchInfo.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.lblSearchInfo.Appearance.Options.UseBackColor = True
        Me.lblSearchInfo.Appearance.Options.UseBorderColor = True
        Me.lblSearchInfo.Appearance.Options.UseFont = True
        Me.lblSearchInfo.Appearance.Options.UseForeColor = True
        Me.lblSearchInfo.Appearance.Options.UseTextOptions = True
        Me.lblSearchInfo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblSearchInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblSearchInfo.Location = New System.Drawing.Point(26, 51)
        Me.lblSearchInfo.Name = ""
        Me.lblSearchInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.lblSearchInfo.Size = New System.Drawing.Size(286, 58)
        Me.lblSearchInfo.StyleController = Me.LayoutControlOUTSearchInfo
        Me.lblSearchInfo.TabIndex = 17
        '
        'cmdAddInfo
        '
        Me.cmdAddInfo.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddInfo.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.cmdAddInfo.Appearance.Options.UseFont = True
        Me.cmdAddInfo.Appearance.Options.UseForeColor = True
        Me.cmdAddInfo.Location = New System.Drawing.Point(36, 146)
        Me.cmdAddInfo.Name = ""
        Me.cmdAddInfo.Size = New System.Drawing.Size(136, 32)
        Me.cmdAddInfo.StyleController = Me.LayoutControlOUTSearchInfo
        Me.cmdAddInfo.TabIndex = 10
        Me.cmdAddInfo.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(41, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(13, 420)
        Me.Label1.Name = ""
        Me.Label1.Size = New System.Drawing.Size(53, 27)
        Me.Label1.TabIndex = 20
        '
        'cmdASearch
        '
        Me.cmdASearch.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdASearch.Appearance.Options.UseFont = True
        Me.cmdASearch.Location = New System.Drawing.Point(192, 198)
        Me.cmdASearch.Name = ""
        Me.cmdASearch.Size = New System.Drawing.Size(130, 26)
        Me.cmdASearch.StyleController = Me.LayoutControlOUTSearchInfo
        Me.cmdASearch.TabIndex = 9
        Me.cmdASearch.Text = ""
        '
        'lcItemPicture
        '
        Me.lcItemPicture.Control = Me.PicItem
        Me.lcItemPicture.CustomizationFormText = ""
        Me.lcItemPicture.Location = New System.Drawing.Point(145, 62)
        Me.lcItemPicture.MaxSize = New System.Drawing.Size(0, 119)
        Me.lcItemPicture.MinSize = New System.Drawing.Size(31, 119)
        Me.lcItemPicture.Name = ""
        Me.lcItemPicture.Size = New System.Drawing.Size(145, 119)
        Me.lcItemPicture.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lcItemPicture.Text = ""
        Me.lcItemPicture.TextLocation = DevExpress.Utils.Locations.Top
        Me.lcItemPicture.TextSize = New System.Drawing.Size(0, 0)
        Me.lcItemPicture.TextToControlDistance = 0
        Me.lcItemPicture.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = ""
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem3, Me.LayoutControlGroupSearchInfo, Me.EmptySpaceItem2, Me.EmptySpaceItem1, Me.LayoutControlItem15, Me.LayoutControlItem10, Me.EmptySpaceItem6, Me.EmptySpaceItem7, Me.LayoutControlItem6, Me.LayoutControlItem16, Me.LayoutControlItem8})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = ""
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(338, 526)
        Me.LayoutControlGroup3.Text = ""
        Me.LayoutControlGroup3.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = ""
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 377)
        Me.EmptySpaceItem3.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem3.Name = ""
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(316, 30)
        Me.EmptySpaceItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem3.Text = ""
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroupSearchInfo
        '
        Me.LayoutControlGroupSearchInfo.AppearanceGroup.Font = New System.Drawing.Font("", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroupSearchInfo.AppearanceGroup.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlGroupSearchInfo.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroupSearchInfo.AppearanceGroup.Options.UseForeColor = True
        Me.LayoutControlGroupSearchInfo.CustomizationFormText = ""
        Me.LayoutControlGroupSearchInfo.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.EmptySpaceItem5, Me.LayoutControlItem11, Me.LayoutControlItem9, Me.LayoutControlItem17, Me.LayoutControlItem12})
        Me.LayoutControlGroupSearchInfo.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupSearchInfo.Name = ""
        Me.LayoutControlGroupSearchInfo.Size = New System.Drawing.Size(316, 182)
        Me.LayoutControlGroupSearchInfo.Text = ""
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cmdMultipleItem
        Me.LayoutControlItem14.CustomizationFormText = ""
        Me.LayoutControlItem14.Location = New System.Drawing.Point(250, 62)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(36, 33)
        Me.LayoutControlItem14.Name = ""
        Me.LayoutControlItem14.Size = New System.Drawing.Size(40, 33)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = ""
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = ""
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 95)
        Me.EmptySpaceItem5.Name = ""
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(10, 36)
        Me.EmptySpaceItem5.Text = ""
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdSearch
        Me.LayoutControlItem11.CustomizationFormText = ""
        Me.LayoutControlItem11.Location = New System.Drawing.Point(150, 95)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem11.Name = ""
        Me.LayoutControlItem11.Size = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = ""
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdAddInfo
        Me.LayoutControlItem9.CustomizationFormText = ""
        Me.LayoutControlItem9.Location = New System.Drawing.Point(10, 95)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem9.Name = ""
        Me.LayoutControlItem9.Size = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = ""
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Font = New System.Drawing.Font("", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem17.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem17.Control = Me.ItemLookupEdit
        Me.LayoutControlItem17.CustomizationFormText = ""
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem17.Name = ""
        Me.LayoutControlItem17.Size = New System.Drawing.Size(250, 33)
        Me.LayoutControlItem17.Text = ""
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(75, 18)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem12.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LayoutControlItem12.Control = Me.lblSearchInfo
        Me.LayoutControlItem12.CustomizationFormText = ""
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(0, 62)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(21, 62)
        Me.LayoutControlItem12.Name = ""
        Me.LayoutControlItem12.Size = New System.Drawing.Size(290, 62)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.Text = ""
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = ""
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 182)
        Me.EmptySpaceItem2.Name = ""
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(176, 36)
        Me.EmptySpaceItem2.Text = ""
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = ""
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(40, 469)
        Me.EmptySpaceItem1.Name = ""
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(276, 35)
        Me.EmptySpaceItem1.Text = ""
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.btnCustomizeSearchInfo
        Me.LayoutControlItem15.CustomizationFormText = ""
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 469)
        Me.LayoutControlItem15.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem15.Name = ""
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem15.Text = ""
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdASearch
        Me.LayoutControlItem10.CustomizationFormText = ""
        Me.LayoutControlItem10.Location = New System.Drawing.Point(176, 182)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem10.Name = ""
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 4, 4)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(140, 36)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlItem10.Text = ""
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = ""
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(57, 407)
        Me.EmptySpaceItem6.Name = ""
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(259, 31)
        Me.EmptySpaceItem6.Text = ""
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(75, 0)
        Me.EmptySpaceItem6.TextVisible = True
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = ""
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(57, 438)
        Me.EmptySpaceItem7.Name = ""
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(259, 31)
        Me.EmptySpaceItem7.Text = ""
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(75, 0)
        Me.EmptySpaceItem7.TextVisible = True
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.Label1
        Me.LayoutControlItem6.CustomizationFormText = ""
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 407)
        Me.LayoutControlItem6.MaxSize = New System.Drawing.Size(57, 31)
        Me.LayoutControlItem6.MinSize = New System.Drawing.Size(57, 31)
        Me.LayoutControlItem6.Name = ""
        Me.LayoutControlItem6.Size = New System.Drawing.Size(57, 31)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = ""
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.Label2
        Me.LayoutControlItem16.CustomizationFormText = ""
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 438)
        Me.LayoutControlItem16.MaxSize = New System.Drawing.Size(57, 31)
        Me.LayoutControlItem16.MinSize = New System.Drawing.Size(57, 31)
        Me.LayoutControlItem16.Name = ""
        Me.LayoutControlItem16.Size = New System.Drawing.Size(57, 31)
        Me.LayoutControlItem16.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem16.Text = ""
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.CMultipleScanStock
        Me.LayoutControlItem8.CustomizationFormText = ""
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 218)
        Me.LayoutControlItem8.Name = ""
        Me.LayoutControlItem8.Size = New System.Drawing.Size(316, 159)
        Me.LayoutControlItem8.Text = ""
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlOUTCustom
        '
        Me.LayoutControlOUTCustom.Controls.Add(Me.btnCustomizeAddInfo)
        Me.LayoutControlOUTCustom.Controls.Add(Me.GridControlStock)
        Me.LayoutControlOUTCustom.Controls.Add(Me.cmdReprint)
        Me.LayoutControlOUTCustom.Controls.Add(Me.cmdClose)
        Me.LayoutControlOUTCustom.Controls.Add(Me.cmdAgain)
        Me.LayoutControlOUTCustom.Controls.Add(Me.cmdPrintList)
        Me.LayoutControlOUTCustom.Controls.Add(Me.cmdConfirm)
        Me.LayoutControlOUTCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlOUTCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlOUTCustom.Location = New System.Drawing.Point(306, 0)
        Me.LayoutControlOUTCustom.LookAndFeel.SkinName = ""
        Me.LayoutControlOUTCustom.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlOUTCustom.Name = ""
        Me.LayoutControlOUTCustom.Root = Me.LayoutControlGroup1
        Me.LayoutControlOUTCustom.Size = New System.Drawing.Size(613, 543)
        Me.LayoutControlOUTCustom.TabIndex = 15
        Me.LayoutControlOUTCustom.Text = ""
        '
        'btnCustomizeAddInfo
        '
        Me.btnCustomizeAddInfo.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.btnCustomizeAddInfo.Location = New System.Drawing.Point(13, 499)
        Me.btnCustomizeAddInfo.Name = ""
        Me.btnCustomizeAddInfo.Size = New System.Drawing.Size(36, 31)
        Me.btnCustomizeAddInfo.StyleController = Me.LayoutControlOUTCustom
        Me.btnCustomizeAddInfo.TabIndex = 17
        Me.btnCustomizeAddInfo.TabStop = False
        Me.btnCustomizeAddInfo.ToolTip = ""
        Me.btnCustomizeAddInfo.ToolTipTitle = ""
        '
        'GridControlStock
        '
        Me.GridControlStock.Font = New System.Drawing.Font("", 11.25!)
        Me.GridControlStock.Location = New System.Drawing.Point(13, 13)
        Me.GridControlStock.MainView = Me.GridViewStockResult
        Me.GridControlStock.Name = ""
        Me.GridControlStock.Size = New System.Drawing.Size(587, 482)
        Me.GridControlStock.TabIndex = 13
        Me.GridControlStock.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewStockResult})
        '
        'GridViewStockResult
        '
        Me.GridViewStockResult.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStockResult.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStockResult.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStockResult.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStockResult.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStockResult.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewStockResult.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewStockResult.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStockResult.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStockResult.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStockResult.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStockResult.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStockResult.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStockResult.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.GridViewStockResult.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.GridViewStockResult.Appearance.GroupPanel.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewStockResult.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStockResult.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewStockResult.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStockResult.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewStockResult.Appearance.GroupRow.Font = New System.Drawing.Font("", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewStockResult.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewStockResult.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStockResult.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewStockResult.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewStockResult.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewStockResult.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewStockResult.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewStockResult.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStockResult.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewStockResult.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewStockResult.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewStockResult.Appearance.Row.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.Row.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewStockResult.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewStockResult.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewStockResult.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewStockResult.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewStockResult.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewStockResult.GridControl = Me.GridControlStock
        Me.GridViewStockResult.GroupPanelText = ""
        Me.GridViewStockResult.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewStockResult.Name = ""
        Me.GridViewStockResult.OptionsLayout.StoreAllOptions = True
        Me.GridViewStockResult.OptionsLayout.StoreAppearance = True
        Me.GridViewStockResult.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.GridViewStockResult.OptionsView.ColumnAutoWidth = False
        Me.GridViewStockResult.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewStockResult.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewStockResult.PaintStyleName = ""
        Me.GridViewStockResult.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'cmdReprint
        '
        Me.cmdReprint.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReprint.Appearance.Options.UseFont = True
        Me.cmdReprint.Location = New System.Drawing.Point(304, 499)
        Me.cmdReprint.Name = ""
        Me.cmdReprint.Size = New System.Drawing.Size(96, 31)
        Me.cmdReprint.StyleController = Me.LayoutControlOUTCustom
        Me.cmdReprint.TabIndex = 6
        Me.cmdReprint.Text = ""
        '
        'cmdClose
        '
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(504, 499)
        Me.cmdClose.Name = ""
        Me.cmdClose.Size = New System.Drawing.Size(96, 31)
        Me.cmdClose.StyleController = Me.LayoutControlOUTCustom
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = ""
        '
        'cmdAgain
        '
        Me.cmdAgain.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAgain.Appearance.Options.UseFont = True
        Me.cmdAgain.Location = New System.Drawing.Point(404, 499)
        Me.cmdAgain.Name = ""
        Me.cmdAgain.Size = New System.Drawing.Size(96, 31)
        Me.cmdAgain.StyleController = Me.LayoutControlOUTCustom
        Me.cmdAgain.TabIndex = 7
        Me.cmdAgain.Text = ""
        '
        'cmdPrintList
        '
        Me.cmdPrintList.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintList.Appearance.Options.UseFont = True
        Me.cmdPrintList.Location = New System.Drawing.Point(104, 499)
        Me.cmdPrintList.Name = ""
        Me.cmdPrintList.Size = New System.Drawing.Size(96, 31)
        Me.cmdPrintList.StyleController = Me.LayoutControlOUTCustom
        Me.cmdPrintList.TabIndex = 5
        Me.cmdPrintList.Text = ""
        '
        'cmdConfirm
        '
        Me.cmdConfirm.Appearance.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirm.Appearance.Options.UseFont = True
        Me.cmdConfirm.Location = New System.Drawing.Point(204, 499)
        Me.cmdConfirm.Name = ""
        Me.cmdConfirm.Size = New System.Drawing.Size(96, 31)
        Me.cmdConfirm.StyleController = Me.LayoutControlOUTCustom
        Me.cmdConfirm.TabIndex = 4
        Me.cmdConfirm.Text = ""
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = ""
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem13, Me.LayoutControlGroupStockResult, Me.LayoutControlItem7, Me.EmptySpaceItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = ""
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(613, 543)
        Me.LayoutControlGroup1.Text = ""
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdConfirm
        Me.LayoutControlItem3.CustomizationFormText = ""
        Me.LayoutControlItem3.Location = New System.Drawing.Point(191, 486)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.Name = ""
        Me.LayoutControlItem3.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = ""
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdReprint
        Me.LayoutControlItem2.CustomizationFormText = ""
        Me.LayoutControlItem2.Location = New System.Drawing.Point(291, 486)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.Name = ""
        Me.LayoutControlItem2.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = ""
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdPrintList
        Me.LayoutControlItem5.CustomizationFormText = ""
        Me.LayoutControlItem5.Location = New System.Drawing.Point(91, 486)
        Me.LayoutControlItem5.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.Name = ""
        Me.LayoutControlItem5.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem5.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem5.Text = ""
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdAgain
        Me.LayoutControlItem4.CustomizationFormText = ""
        Me.LayoutControlItem4.Location = New System.Drawing.Point(391, 486)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.Name = ""
        Me.LayoutControlItem4.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = ""
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cmdClose
        Me.LayoutControlItem13.CustomizationFormText = ""
        Me.LayoutControlItem13.Location = New System.Drawing.Point(491, 486)
        Me.LayoutControlItem13.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem13.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem13.Name = ""
        Me.LayoutControlItem13.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem13.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem13.Text = ""
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlGroupStockResult
        '
        Me.LayoutControlGroupStockResult.CustomizationFormText = ""
        Me.LayoutControlGroupStockResult.GroupBordersVisible = False
        Me.LayoutControlGroupStockResult.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroupStockResult.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupStockResult.Name = ""
        Me.LayoutControlGroupStockResult.Size = New System.Drawing.Size(591, 486)
        Me.LayoutControlGroupStockResult.Text = ""
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.GridControlStock
        Me.LayoutControlItem1.CustomizationFormText = ""
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = ""
        Me.LayoutControlItem1.Size = New System.Drawing.Size(591, 486)
        Me.LayoutControlItem1.Text = ""
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.btnCustomizeAddInfo
        Me.LayoutControlItem7.CustomizationFormText = ""
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 486)
        Me.LayoutControlItem7.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem7.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem7.Name = ""
        Me.LayoutControlItem7.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem7.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem7.Text = ""
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = ""
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(40, 486)
        Me.EmptySpaceItem4.Name = ""
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(51, 35)
        Me.EmptySpaceItem4.Text = ""
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = ""
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Location = New System.Drawing.Point(300, 0)
        Me.SplitterControl1.Name = ""
        Me.SplitterControl1.Size = New System.Drawing.Size(6, 543)
        Me.SplitterControl1.TabIndex = 11
        Me.SplitterControl1.TabStop = False
        '
        'XtraFrmRetrieve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 543)
        Me.Controls.Add(Me.LayoutControlOUTCustom)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.LayoutControlOUTSearchInfo)
        Me.LookAndFeel.SkinName = ""
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = ""
        Me.Text = ""
        CType(Me.LayoutControlOUTSearchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlOUTSearchInfo.ResumeLayout(False)
        CType(Me.PicItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcItemPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupSearchInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlOUTCustom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlOUTCustom.ResumeLayout(False)
        CType(Me.GridControlStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewStockResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupStockResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlOUTSearchInfo As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CMultipleScanStock As Chronos.EStockCard.CMultipleScan
    Friend WithEvents PicItem As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ItemLookupEdit As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdMultipleItem As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblSearchInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdAddInfo As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdASearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcItemPicture As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroupSearchInfo As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlOUTCustom As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GridControlStock As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewStockResult As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmdReprint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAgain As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrintList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdConfirm As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroupStockResult As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Private WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
End Class

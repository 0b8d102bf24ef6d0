Partial Class XtraFrmProduct
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmProduct))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPageMain = New DevExpress.XtraTab.XtraTabPage
        Me.cmdFillUOM = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPurchasePrice = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSellPrice = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLinkToCustomer = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLinkToSupp = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLinkToRptLocation = New DevExpress.XtraEditors.SimpleButton
        Me.PicItem = New DevExpress.XtraEditors.PictureEdit
        Me.cmdEditAlt = New DevExpress.XtraEditors.SimpleButton
        Me.GrpCtrlAlternate = New DevExpress.XtraEditors.GroupControl
        Me.GridCtrlItemAlt = New DevExpress.XtraGrid.GridControl
        Me.GridViewItemAlt = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdEditUOM = New DevExpress.XtraEditors.SimpleButton
        Me.GrpCtrlItemUOM = New DevExpress.XtraEditors.GroupControl
        Me.GridCtrlUOMMatrix = New DevExpress.XtraGrid.GridControl
        Me.GridViewUOMMatrix = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.ToolTipControllerUOMMatrix = New DevExpress.Utils.ToolTipController(Me.components)
        Me.cmdEditPacking = New DevExpress.XtraEditors.SimpleButton
        Me.GrpCtrlPacking = New DevExpress.XtraEditors.GroupControl
        Me.GridCtrlPacking = New DevExpress.XtraGrid.GridControl
        Me.GridViewPacking = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.lblRQtyUOM = New System.Windows.Forms.Label
        Me.lblMinUOM = New System.Windows.Forms.Label
        Me.lblReorderUOM = New System.Windows.Forms.Label
        Me.lblMaxUOM = New System.Windows.Forms.Label
        Me.txtReorderQty = New DevExpress.XtraEditors.TextEdit
        Me.txtMinLevel = New DevExpress.XtraEditors.TextEdit
        Me.txtReorderlvl = New DevExpress.XtraEditors.TextEdit
        Me.txtMaxLevel = New DevExpress.XtraEditors.TextEdit
        Me.InventoryLevelPicture = New DevExpress.XtraEditors.PictureEdit
        Me.lblReorderQty = New System.Windows.Forms.Label
        Me.lblReorderLevel = New System.Windows.Forms.Label
        Me.lblMinLevel = New System.Windows.Forms.Label
        Me.lblMaxLevel = New System.Windows.Forms.Label
        Me.GrpCtrlMain = New DevExpress.XtraEditors.GroupControl
        Me.cmbDefOUTUOM = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSupplierPartNo = New DevExpress.XtraEditors.TextEdit
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbItemType = New DevExpress.XtraEditors.ComboBoxEdit
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtItemWarranty = New DevExpress.XtraEditors.TextEdit
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtItemManufacturer = New DevExpress.XtraEditors.TextEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtItemSpec = New DevExpress.XtraEditors.MemoEdit
        Me.txtItemdesc = New DevExpress.XtraEditors.MemoEdit
        Me.txtItemCode = New DevExpress.XtraEditors.TextEdit
        Me.cmbItemGroup = New DevExpress.XtraEditors.LookUpEdit
        Me.cmbItemCategory = New DevExpress.XtraEditors.LookUpEdit
        Me.lblShelfLifeDay = New System.Windows.Forms.Label
        Me.txtItemEpc = New DevExpress.XtraEditors.TextEdit
        Me.txtItemDimension = New DevExpress.XtraEditors.TextEdit
        Me.txtLeadTime = New DevExpress.XtraEditors.TextEdit
        Me.txtShelfLife = New DevExpress.XtraEditors.TextEdit
        Me.cmbItemRetrieve = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lblEpcCode = New System.Windows.Forms.Label
        Me.lblItemDimension = New System.Windows.Forms.Label
        Me.lblItemLeadTime = New System.Windows.Forms.Label
        Me.lblitemShelflife = New System.Windows.Forms.Label
        Me.lblItemGroup = New System.Windows.Forms.Label
        Me.lblitemCategory = New System.Windows.Forms.Label
        Me.lblItemRetrieve = New System.Windows.Forms.Label
        Me.lblitemSpec = New System.Windows.Forms.Label
        Me.lblitemDesc = New System.Windows.Forms.Label
        Me.lblItemCode = New System.Windows.Forms.Label
        Me.XtraTabPageCustom = New DevExpress.XtraTab.XtraTabPage
        Me.LayoutControlProductCustomInfo = New DevExpress.XtraLayout.LayoutControl
        Me.reserve_col15 = New DevExpress.XtraEditors.MemoEdit
        Me.reserve_col14 = New DevExpress.XtraEditors.SpinEdit
        Me.reserve_col13 = New DevExpress.XtraEditors.SpinEdit
        Me.reserve_col8 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col12 = New DevExpress.XtraEditors.DateEdit
        Me.reserve_col11 = New DevExpress.XtraEditors.DateEdit
        Me.reserve_col10 = New DevExpress.XtraEditors.CheckEdit
        Me.reserve_col9 = New DevExpress.XtraEditors.CheckEdit
        Me.reserve_col7 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col6 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col4 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col5 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col3 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col2 = New DevExpress.XtraEditors.TextEdit
        Me.reserve_col1 = New DevExpress.XtraEditors.TextEdit
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.ToolTipItem = New DevExpress.Utils.ToolTipController(Me.components)
        Me.ToolTipReorderlvl = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPageMain.SuspendLayout()
        CType(Me.PicItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlAlternate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlAlternate.SuspendLayout()
        CType(Me.GridCtrlItemAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewItemAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlItemUOM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlItemUOM.SuspendLayout()
        CType(Me.GridCtrlUOMMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewUOMMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlPacking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlPacking.SuspendLayout()
        CType(Me.GridCtrlPacking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPacking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtReorderQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMinLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReorderlvl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMaxLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InventoryLevelPicture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpCtrlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpCtrlMain.SuspendLayout()
        CType(Me.cmbDefOUTUOM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupplierPartNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemWarranty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemManufacturer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemSpec.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemdesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemCategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemEpc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemDimension.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLeadTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtShelfLife.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbItemRetrieve.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPageCustom.SuspendLayout()
        CType(Me.LayoutControlProductCustomInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlProductCustomInfo.SuspendLayout()
        CType(Me.reserve_col15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraTabControl1.Location = New System.Drawing.Point(12, 12)
        Me.XtraTabControl1.LookAndFeel.SkinName = "Money Twins"
        Me.XtraTabControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPageMain
        Me.XtraTabControl1.Size = New System.Drawing.Size(971, 589)
        Me.XtraTabControl1.TabIndex = 0
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageMain, Me.XtraTabPageCustom})
        '
        'XtraTabPageMain
        '
        Me.XtraTabPageMain.Appearance.PageClient.BackColor = System.Drawing.Color.GhostWhite
        Me.XtraTabPageMain.Appearance.PageClient.ForeColor = System.Drawing.Color.Navy
        Me.XtraTabPageMain.Appearance.PageClient.Options.UseBackColor = True
        Me.XtraTabPageMain.Appearance.PageClient.Options.UseForeColor = True
        Me.XtraTabPageMain.Controls.Add(Me.cmdFillUOM)
        Me.XtraTabPageMain.Controls.Add(Me.cmdPurchasePrice)
        Me.XtraTabPageMain.Controls.Add(Me.cmdSellPrice)
        Me.XtraTabPageMain.Controls.Add(Me.cmdLinkToCustomer)
        Me.XtraTabPageMain.Controls.Add(Me.cmdLinkToSupp)
        Me.XtraTabPageMain.Controls.Add(Me.cmdLinkToRptLocation)
        Me.XtraTabPageMain.Controls.Add(Me.PicItem)
        Me.XtraTabPageMain.Controls.Add(Me.cmdEditAlt)
        Me.XtraTabPageMain.Controls.Add(Me.GrpCtrlAlternate)
        Me.XtraTabPageMain.Controls.Add(Me.cmdEditUOM)
        Me.XtraTabPageMain.Controls.Add(Me.GrpCtrlItemUOM)
        Me.XtraTabPageMain.Controls.Add(Me.cmdEditPacking)
        Me.XtraTabPageMain.Controls.Add(Me.GrpCtrlPacking)
        Me.XtraTabPageMain.Controls.Add(Me.GroupControl1)
        Me.XtraTabPageMain.Controls.Add(Me.GrpCtrlMain)
        Me.XtraTabPageMain.Image = CType(resources.GetObject("XtraTabPageMain.Image"), System.Drawing.Image)
        Me.XtraTabPageMain.Name = "XtraTabPageMain"
        Me.XtraTabPageMain.Size = New System.Drawing.Size(962, 557)
        Me.XtraTabPageMain.Text = "Product"
        '
        'cmdFillUOM
        '
        Me.cmdFillUOM.Location = New System.Drawing.Point(622, 171)
        Me.cmdFillUOM.LookAndFeel.SkinName = "Blue"
        Me.cmdFillUOM.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdFillUOM.Name = "cmdFillUOM"
        Me.cmdFillUOM.Size = New System.Drawing.Size(89, 24)
        Me.cmdFillUOM.TabIndex = 11
        Me.cmdFillUOM.Text = "Fill UOM"
        '
        'cmdPurchasePrice
        '
        Me.cmdPurchasePrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPurchasePrice.Location = New System.Drawing.Point(859, 182)
        Me.cmdPurchasePrice.LookAndFeel.SkinName = "Blue"
        Me.cmdPurchasePrice.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdPurchasePrice.Name = "cmdPurchasePrice"
        Me.cmdPurchasePrice.Size = New System.Drawing.Size(100, 23)
        Me.cmdPurchasePrice.TabIndex = 9
        Me.cmdPurchasePrice.Text = "Purchase Price"
        '
        'cmdSellPrice
        '
        Me.cmdSellPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSellPrice.Location = New System.Drawing.Point(858, 208)
        Me.cmdSellPrice.LookAndFeel.SkinName = "Blue"
        Me.cmdSellPrice.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSellPrice.Name = "cmdSellPrice"
        Me.cmdSellPrice.Size = New System.Drawing.Size(100, 23)
        Me.cmdSellPrice.TabIndex = 10
        Me.cmdSellPrice.Text = "Sell Price"
        '
        'cmdLinkToCustomer
        '
        Me.cmdLinkToCustomer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLinkToCustomer.Location = New System.Drawing.Point(858, 266)
        Me.cmdLinkToCustomer.LookAndFeel.SkinName = "Blue"
        Me.cmdLinkToCustomer.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdLinkToCustomer.Name = "cmdLinkToCustomer"
        Me.cmdLinkToCustomer.Size = New System.Drawing.Size(100, 23)
        Me.cmdLinkToCustomer.TabIndex = 8
        Me.cmdLinkToCustomer.Text = "Cust Price"
        '
        'cmdLinkToSupp
        '
        Me.cmdLinkToSupp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLinkToSupp.Location = New System.Drawing.Point(858, 237)
        Me.cmdLinkToSupp.LookAndFeel.SkinName = "Blue"
        Me.cmdLinkToSupp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdLinkToSupp.Name = "cmdLinkToSupp"
        Me.cmdLinkToSupp.Size = New System.Drawing.Size(100, 23)
        Me.cmdLinkToSupp.TabIndex = 7
        Me.cmdLinkToSupp.Text = "Supp Price"
        '
        'cmdLinkToRptLocation
        '
        Me.cmdLinkToRptLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLinkToRptLocation.Location = New System.Drawing.Point(859, 153)
        Me.cmdLinkToRptLocation.LookAndFeel.SkinName = "Blue"
        Me.cmdLinkToRptLocation.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdLinkToRptLocation.Name = "cmdLinkToRptLocation"
        Me.cmdLinkToRptLocation.Size = New System.Drawing.Size(100, 23)
        Me.cmdLinkToRptLocation.TabIndex = 6
        Me.cmdLinkToRptLocation.Text = "Rpt Location"
        '
        'PicItem
        '
        Me.PicItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicItem.Location = New System.Drawing.Point(813, 3)
        Me.PicItem.Name = "PicItem"
        Me.PicItem.Properties.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.PicItem.Properties.Appearance.Options.UseBackColor = True
        Me.PicItem.Properties.NullText = "Image here"
        Me.PicItem.Size = New System.Drawing.Size(145, 127)
        Me.PicItem.TabIndex = 8
        '
        'cmdEditAlt
        '
        Me.cmdEditAlt.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdEditAlt.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEditAlt.Appearance.Options.UseBackColor = True
        Me.cmdEditAlt.Appearance.Options.UseFont = True
        Me.cmdEditAlt.Location = New System.Drawing.Point(717, 520)
        Me.cmdEditAlt.LookAndFeel.SkinName = "Blue"
        Me.cmdEditAlt.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdEditAlt.Name = "cmdEditAlt"
        Me.cmdEditAlt.Size = New System.Drawing.Size(89, 24)
        Me.cmdEditAlt.TabIndex = 5
        Me.cmdEditAlt.Text = "Add Alt"
        '
        'GrpCtrlAlternate
        '
        Me.GrpCtrlAlternate.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpCtrlAlternate.Appearance.Options.UseBackColor = True
        Me.GrpCtrlAlternate.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GrpCtrlAlternate.Controls.Add(Me.GridCtrlItemAlt)
        Me.GrpCtrlAlternate.Location = New System.Drawing.Point(454, 374)
        Me.GrpCtrlAlternate.LookAndFeel.SkinName = "Blue"
        Me.GrpCtrlAlternate.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GrpCtrlAlternate.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlAlternate.Name = "GrpCtrlAlternate"
        Me.GrpCtrlAlternate.Size = New System.Drawing.Size(352, 140)
        Me.GrpCtrlAlternate.TabIndex = 6
        Me.GrpCtrlAlternate.Text = "Alternate"
        '
        'GridCtrlItemAlt
        '
        Me.GridCtrlItemAlt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridCtrlItemAlt.Location = New System.Drawing.Point(0, -3)
        Me.GridCtrlItemAlt.MainView = Me.GridViewItemAlt
        Me.GridCtrlItemAlt.Name = "GridCtrlItemAlt"
        Me.GridCtrlItemAlt.Size = New System.Drawing.Size(352, 140)
        Me.GridCtrlItemAlt.TabIndex = 0
        Me.GridCtrlItemAlt.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewItemAlt})
        '
        'GridViewItemAlt
        '
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewItemAlt.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewItemAlt.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemAlt.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemAlt.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemAlt.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemAlt.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemAlt.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemAlt.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewItemAlt.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewItemAlt.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewItemAlt.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewItemAlt.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemAlt.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewItemAlt.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemAlt.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewItemAlt.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewItemAlt.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewItemAlt.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemAlt.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewItemAlt.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewItemAlt.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewItemAlt.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewItemAlt.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewItemAlt.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewItemAlt.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewItemAlt.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewItemAlt.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewItemAlt.Appearance.Row.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.Row.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewItemAlt.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewItemAlt.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewItemAlt.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewItemAlt.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewItemAlt.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewItemAlt.GridControl = Me.GridCtrlItemAlt
        Me.GridViewItemAlt.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.GridViewItemAlt.GroupPanelText = "Release Product"
        Me.GridViewItemAlt.Name = "GridViewItemAlt"
        Me.GridViewItemAlt.OptionsCustomization.AllowGroup = False
        Me.GridViewItemAlt.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewItemAlt.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewItemAlt.PaintStyleName = "Flat"
        '
        'cmdEditUOM
        '
        Me.cmdEditUOM.Location = New System.Drawing.Point(717, 171)
        Me.cmdEditUOM.LookAndFeel.SkinName = "Blue"
        Me.cmdEditUOM.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdEditUOM.Name = "cmdEditUOM"
        Me.cmdEditUOM.Size = New System.Drawing.Size(89, 24)
        Me.cmdEditUOM.TabIndex = 4
        Me.cmdEditUOM.Text = "Edit UOM"
        '
        'GrpCtrlItemUOM
        '
        Me.GrpCtrlItemUOM.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpCtrlItemUOM.Appearance.Options.UseBackColor = True
        Me.GrpCtrlItemUOM.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GrpCtrlItemUOM.Controls.Add(Me.GridCtrlUOMMatrix)
        Me.GrpCtrlItemUOM.Location = New System.Drawing.Point(452, 1)
        Me.GrpCtrlItemUOM.LookAndFeel.SkinName = "Blue"
        Me.GrpCtrlItemUOM.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GrpCtrlItemUOM.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlItemUOM.Name = "GrpCtrlItemUOM"
        Me.GrpCtrlItemUOM.Size = New System.Drawing.Size(352, 164)
        Me.GrpCtrlItemUOM.TabIndex = 3
        Me.GrpCtrlItemUOM.Text = "Item UOM"
        '
        'GridCtrlUOMMatrix
        '
        Me.GridCtrlUOMMatrix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridCtrlUOMMatrix.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlUOMMatrix.MainView = Me.GridViewUOMMatrix
        Me.GridCtrlUOMMatrix.Name = "GridCtrlUOMMatrix"
        Me.GridCtrlUOMMatrix.Size = New System.Drawing.Size(352, 164)
        Me.GridCtrlUOMMatrix.TabIndex = 0
        Me.GridCtrlUOMMatrix.ToolTipController = Me.ToolTipControllerUOMMatrix
        Me.GridCtrlUOMMatrix.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewUOMMatrix})
        '
        'GridViewUOMMatrix
        '
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewUOMMatrix.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewUOMMatrix.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewUOMMatrix.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewUOMMatrix.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewUOMMatrix.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewUOMMatrix.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewUOMMatrix.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewUOMMatrix.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewUOMMatrix.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewUOMMatrix.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewUOMMatrix.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewUOMMatrix.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewUOMMatrix.Appearance.Row.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.Row.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewUOMMatrix.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewUOMMatrix.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewUOMMatrix.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewUOMMatrix.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewUOMMatrix.GridControl = Me.GridCtrlUOMMatrix
        Me.GridViewUOMMatrix.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.GridViewUOMMatrix.GroupPanelText = "Composite Item"
        Me.GridViewUOMMatrix.Name = "GridViewUOMMatrix"
        Me.GridViewUOMMatrix.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewUOMMatrix.OptionsCustomization.AllowGroup = False
        Me.GridViewUOMMatrix.OptionsCustomization.AllowSort = False
        Me.GridViewUOMMatrix.OptionsPrint.ExpandAllDetails = True
        Me.GridViewUOMMatrix.OptionsPrint.PrintDetails = True
        Me.GridViewUOMMatrix.OptionsPrint.PrintFilterInfo = True
        Me.GridViewUOMMatrix.OptionsPrint.PrintPreview = True
        Me.GridViewUOMMatrix.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewUOMMatrix.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewUOMMatrix.PaintStyleName = "Flat"
        '
        'ToolTipControllerUOMMatrix
        '
        Me.ToolTipControllerUOMMatrix.Rounded = True
        '
        'cmdEditPacking
        '
        Me.cmdEditPacking.Location = New System.Drawing.Point(717, 344)
        Me.cmdEditPacking.LookAndFeel.SkinName = "Blue"
        Me.cmdEditPacking.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdEditPacking.Name = "cmdEditPacking"
        Me.cmdEditPacking.Size = New System.Drawing.Size(89, 24)
        Me.cmdEditPacking.TabIndex = 3
        Me.cmdEditPacking.Text = "Edit Packing"
        '
        'GrpCtrlPacking
        '
        Me.GrpCtrlPacking.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpCtrlPacking.Appearance.Options.UseBackColor = True
        Me.GrpCtrlPacking.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GrpCtrlPacking.Controls.Add(Me.GridCtrlPacking)
        Me.GrpCtrlPacking.Location = New System.Drawing.Point(454, 201)
        Me.GrpCtrlPacking.LookAndFeel.SkinName = "Blue"
        Me.GrpCtrlPacking.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GrpCtrlPacking.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlPacking.Name = "GrpCtrlPacking"
        Me.GrpCtrlPacking.Size = New System.Drawing.Size(352, 140)
        Me.GrpCtrlPacking.TabIndex = 2
        Me.GrpCtrlPacking.Text = "Packing"
        '
        'GridCtrlPacking
        '
        Me.GridCtrlPacking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridCtrlPacking.Location = New System.Drawing.Point(0, 0)
        Me.GridCtrlPacking.MainView = Me.GridViewPacking
        Me.GridCtrlPacking.Name = "GridCtrlPacking"
        Me.GridCtrlPacking.Size = New System.Drawing.Size(352, 140)
        Me.GridCtrlPacking.TabIndex = 0
        Me.GridCtrlPacking.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPacking})
        '
        'GridViewPacking
        '
        Me.GridViewPacking.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPacking.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPacking.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.Empty.BackColor = System.Drawing.Color.AliceBlue
        Me.GridViewPacking.Appearance.Empty.BackColor2 = System.Drawing.Color.LightSteelBlue
        Me.GridViewPacking.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPacking.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPacking.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPacking.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewPacking.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewPacking.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPacking.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPacking.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPacking.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPacking.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPacking.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPacking.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.GroupPanel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewPacking.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.RoyalBlue
        Me.GridViewPacking.Appearance.GroupPanel.BorderColor = System.Drawing.Color.CornflowerBlue
        Me.GridViewPacking.Appearance.GroupPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewPacking.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPacking.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.GroupPanel.Options.UseFont = True
        Me.GridViewPacking.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPacking.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPacking.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewPacking.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewPacking.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPacking.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPacking.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPacking.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewPacking.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPacking.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.GridViewPacking.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPacking.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPacking.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPacking.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewPacking.Appearance.Row.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.Row.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewPacking.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPacking.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewPacking.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewPacking.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPacking.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewPacking.GridControl = Me.GridCtrlPacking
        Me.GridViewPacking.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.VisibleAlways
        Me.GridViewPacking.GroupPanelText = "Composite Item"
        Me.GridViewPacking.Name = "GridViewPacking"
        Me.GridViewPacking.OptionsCustomization.AllowGroup = False
        Me.GridViewPacking.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewPacking.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewPacking.PaintStyleName = "Flat"
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.GroupControl1.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.GroupControl1.Appearance.Options.UseBackColor = True
        Me.GroupControl1.Appearance.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.lblRQtyUOM)
        Me.GroupControl1.Controls.Add(Me.lblMinUOM)
        Me.GroupControl1.Controls.Add(Me.lblReorderUOM)
        Me.GroupControl1.Controls.Add(Me.lblMaxUOM)
        Me.GroupControl1.Controls.Add(Me.txtReorderQty)
        Me.GroupControl1.Controls.Add(Me.txtMinLevel)
        Me.GroupControl1.Controls.Add(Me.txtReorderlvl)
        Me.GroupControl1.Controls.Add(Me.txtMaxLevel)
        Me.GroupControl1.Controls.Add(Me.InventoryLevelPicture)
        Me.GroupControl1.Controls.Add(Me.lblReorderQty)
        Me.GroupControl1.Controls.Add(Me.lblReorderLevel)
        Me.GroupControl1.Controls.Add(Me.lblMinLevel)
        Me.GroupControl1.Controls.Add(Me.lblMaxLevel)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 415)
        Me.GroupControl1.LookAndFeel.SkinName = "Blue"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(445, 139)
        Me.GroupControl1.TabIndex = 1
        '
        'lblRQtyUOM
        '
        Me.lblRQtyUOM.BackColor = System.Drawing.Color.Transparent
        Me.lblRQtyUOM.Location = New System.Drawing.Point(404, 26)
        Me.lblRQtyUOM.Name = "lblRQtyUOM"
        Me.lblRQtyUOM.Size = New System.Drawing.Size(36, 13)
        Me.lblRQtyUOM.TabIndex = 11
        Me.lblRQtyUOM.Text = "( UOM )"
        Me.lblRQtyUOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMinUOM
        '
        Me.lblMinUOM.BackColor = System.Drawing.Color.Transparent
        Me.lblMinUOM.Location = New System.Drawing.Point(111, 114)
        Me.lblMinUOM.Name = "lblMinUOM"
        Me.lblMinUOM.Size = New System.Drawing.Size(43, 15)
        Me.lblMinUOM.TabIndex = 10
        Me.lblMinUOM.Text = "( UOM )"
        Me.lblMinUOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReorderUOM
        '
        Me.lblReorderUOM.BackColor = System.Drawing.Color.Transparent
        Me.lblReorderUOM.Location = New System.Drawing.Point(111, 65)
        Me.lblReorderUOM.Name = "lblReorderUOM"
        Me.lblReorderUOM.Size = New System.Drawing.Size(43, 17)
        Me.lblReorderUOM.TabIndex = 9
        Me.lblReorderUOM.Text = "( UOM )"
        Me.lblReorderUOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxUOM
        '
        Me.lblMaxUOM.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxUOM.Location = New System.Drawing.Point(111, 26)
        Me.lblMaxUOM.Name = "lblMaxUOM"
        Me.lblMaxUOM.Size = New System.Drawing.Size(43, 13)
        Me.lblMaxUOM.TabIndex = 8
        Me.lblMaxUOM.Text = "( UOM )"
        Me.lblMaxUOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReorderQty
        '
        Me.txtReorderQty.Location = New System.Drawing.Point(347, 23)
        Me.txtReorderQty.Name = "txtReorderQty"
        Me.txtReorderQty.Size = New System.Drawing.Size(51, 20)
        Me.txtReorderQty.TabIndex = 7
        '
        'txtMinLevel
        '
        Me.txtMinLevel.Location = New System.Drawing.Point(61, 111)
        Me.txtMinLevel.Name = "txtMinLevel"
        Me.txtMinLevel.Size = New System.Drawing.Size(44, 20)
        Me.txtMinLevel.TabIndex = 5
        '
        'txtReorderlvl
        '
        Me.txtReorderlvl.Location = New System.Drawing.Point(61, 62)
        Me.txtReorderlvl.Name = "txtReorderlvl"
        Me.txtReorderlvl.Size = New System.Drawing.Size(44, 20)
        Me.txtReorderlvl.TabIndex = 3
        '
        'txtMaxLevel
        '
        Me.txtMaxLevel.Location = New System.Drawing.Point(61, 23)
        Me.txtMaxLevel.Name = "txtMaxLevel"
        Me.txtMaxLevel.Size = New System.Drawing.Size(44, 20)
        Me.txtMaxLevel.TabIndex = 1
        '
        'InventoryLevelPicture
        '
        Me.InventoryLevelPicture.EditValue = resources.GetObject("InventoryLevelPicture.EditValue")
        Me.InventoryLevelPicture.Location = New System.Drawing.Point(160, 23)
        Me.InventoryLevelPicture.Name = "InventoryLevelPicture"
        Me.InventoryLevelPicture.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.InventoryLevelPicture.Size = New System.Drawing.Size(121, 108)
        Me.InventoryLevelPicture.TabIndex = 6
        '
        'lblReorderQty
        '
        Me.lblReorderQty.BackColor = System.Drawing.Color.Transparent
        Me.lblReorderQty.Location = New System.Drawing.Point(287, 23)
        Me.lblReorderQty.Name = "lblReorderQty"
        Me.lblReorderQty.Size = New System.Drawing.Size(54, 29)
        Me.lblReorderQty.TabIndex = 7
        Me.lblReorderQty.Text = "Reorder Qty"
        Me.lblReorderQty.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReorderLevel
        '
        Me.lblReorderLevel.AutoSize = True
        Me.lblReorderLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblReorderLevel.Location = New System.Drawing.Point(5, 58)
        Me.lblReorderLevel.Name = "lblReorderLevel"
        Me.lblReorderLevel.Size = New System.Drawing.Size(49, 26)
        Me.lblReorderLevel.TabIndex = 2
        Me.lblReorderLevel.Text = "Reorder " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  Level"
        Me.lblReorderLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMinLevel
        '
        Me.lblMinLevel.AutoSize = True
        Me.lblMinLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblMinLevel.Location = New System.Drawing.Point(5, 116)
        Me.lblMinLevel.Name = "lblMinLevel"
        Me.lblMinLevel.Size = New System.Drawing.Size(51, 13)
        Me.lblMinLevel.TabIndex = 4
        Me.lblMinLevel.Text = "Min Level"
        Me.lblMinLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxLevel
        '
        Me.lblMaxLevel.AutoSize = True
        Me.lblMaxLevel.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxLevel.Location = New System.Drawing.Point(5, 26)
        Me.lblMaxLevel.Name = "lblMaxLevel"
        Me.lblMaxLevel.Size = New System.Drawing.Size(55, 13)
        Me.lblMaxLevel.TabIndex = 0
        Me.lblMaxLevel.Text = "Max Level"
        Me.lblMaxLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrpCtrlMain
        '
        Me.GrpCtrlMain.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.GrpCtrlMain.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.GrpCtrlMain.Appearance.Options.UseBackColor = True
        Me.GrpCtrlMain.Appearance.Options.UseForeColor = True
        Me.GrpCtrlMain.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpCtrlMain.AppearanceCaption.Options.UseFont = True
        Me.GrpCtrlMain.Controls.Add(Me.cmbDefOUTUOM)
        Me.GrpCtrlMain.Controls.Add(Me.Label2)
        Me.GrpCtrlMain.Controls.Add(Me.txtSupplierPartNo)
        Me.GrpCtrlMain.Controls.Add(Me.Label7)
        Me.GrpCtrlMain.Controls.Add(Me.cmbItemType)
        Me.GrpCtrlMain.Controls.Add(Me.Label6)
        Me.GrpCtrlMain.Controls.Add(Me.Label4)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemWarranty)
        Me.GrpCtrlMain.Controls.Add(Me.Label5)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemManufacturer)
        Me.GrpCtrlMain.Controls.Add(Me.Label3)
        Me.GrpCtrlMain.Controls.Add(Me.Label1)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemSpec)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemdesc)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemCode)
        Me.GrpCtrlMain.Controls.Add(Me.cmbItemGroup)
        Me.GrpCtrlMain.Controls.Add(Me.cmbItemCategory)
        Me.GrpCtrlMain.Controls.Add(Me.lblShelfLifeDay)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemEpc)
        Me.GrpCtrlMain.Controls.Add(Me.txtItemDimension)
        Me.GrpCtrlMain.Controls.Add(Me.txtLeadTime)
        Me.GrpCtrlMain.Controls.Add(Me.txtShelfLife)
        Me.GrpCtrlMain.Controls.Add(Me.cmbItemRetrieve)
        Me.GrpCtrlMain.Controls.Add(Me.lblEpcCode)
        Me.GrpCtrlMain.Controls.Add(Me.lblItemDimension)
        Me.GrpCtrlMain.Controls.Add(Me.lblItemLeadTime)
        Me.GrpCtrlMain.Controls.Add(Me.lblitemShelflife)
        Me.GrpCtrlMain.Controls.Add(Me.lblItemGroup)
        Me.GrpCtrlMain.Controls.Add(Me.lblitemCategory)
        Me.GrpCtrlMain.Controls.Add(Me.lblItemRetrieve)
        Me.GrpCtrlMain.Controls.Add(Me.lblitemSpec)
        Me.GrpCtrlMain.Controls.Add(Me.lblitemDesc)
        Me.GrpCtrlMain.Controls.Add(Me.lblItemCode)
        Me.GrpCtrlMain.Location = New System.Drawing.Point(3, 3)
        Me.GrpCtrlMain.LookAndFeel.SkinName = "Blue"
        Me.GrpCtrlMain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpCtrlMain.Name = "GrpCtrlMain"
        Me.GrpCtrlMain.Size = New System.Drawing.Size(445, 406)
        Me.GrpCtrlMain.TabIndex = 1
        Me.GrpCtrlMain.Text = "Item Info"
        '
        'cmbDefOUTUOM
        '
        Me.cmbDefOUTUOM.Location = New System.Drawing.Point(345, 182)
        Me.cmbDefOUTUOM.Name = "cmbDefOUTUOM"
        Me.cmbDefOUTUOM.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDefOUTUOM.Size = New System.Drawing.Size(95, 20)
        Me.cmbDefOUTUOM.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(243, 186)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Default OUT UOM"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSupplierPartNo
        '
        Me.txtSupplierPartNo.Location = New System.Drawing.Point(111, 383)
        Me.txtSupplierPartNo.Name = "txtSupplierPartNo"
        Me.txtSupplierPartNo.Properties.MaxLength = 50
        Me.txtSupplierPartNo.Size = New System.Drawing.Size(183, 20)
        Me.txtSupplierPartNo.TabIndex = 32
        Me.txtSupplierPartNo.Tag = "Supplier Part No"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(17, 386)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Supplier Part No."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbItemType
        '
        Me.cmbItemType.Location = New System.Drawing.Point(111, 54)
        Me.cmbItemType.Name = "cmbItemType"
        Me.cmbItemType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemType.Properties.Items.AddRange(New Object() {"MERCHANDISE", "SERVICE", "CHARGES"})
        Me.cmbItemType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbItemType.Size = New System.Drawing.Size(186, 20)
        Me.cmbItemType.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(45, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Item Type"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(404, 290)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Years"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemWarranty
        '
        Me.txtItemWarranty.Location = New System.Drawing.Point(324, 286)
        Me.txtItemWarranty.Name = "txtItemWarranty"
        Me.txtItemWarranty.Size = New System.Drawing.Size(74, 20)
        Me.txtItemWarranty.TabIndex = 20
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(236, 290)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Warranty Period"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemManufacturer
        '
        Me.txtItemManufacturer.Location = New System.Drawing.Point(111, 310)
        Me.txtItemManufacturer.Name = "txtItemManufacturer"
        Me.txtItemManufacturer.Size = New System.Drawing.Size(329, 20)
        Me.txtItemManufacturer.TabIndex = 23
        Me.txtItemManufacturer.Tag = "Manufacturer"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(21, 336)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Dimension (L x W)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(191, 290)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Days"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemSpec
        '
        Me.txtItemSpec.Location = New System.Drawing.Point(111, 135)
        Me.txtItemSpec.Name = "txtItemSpec"
        Me.txtItemSpec.Size = New System.Drawing.Size(329, 42)
        Me.txtItemSpec.TabIndex = 6
        Me.txtItemSpec.Tag = "Specification"
        '
        'txtItemdesc
        '
        Me.txtItemdesc.Location = New System.Drawing.Point(111, 80)
        Me.txtItemdesc.Name = "txtItemdesc"
        Me.txtItemdesc.Size = New System.Drawing.Size(329, 50)
        Me.txtItemdesc.TabIndex = 4
        Me.txtItemdesc.Tag = "Description"
        '
        'txtItemCode
        '
        Me.txtItemCode.Location = New System.Drawing.Point(111, 26)
        Me.txtItemCode.Name = "txtItemCode"
        Me.txtItemCode.Properties.MaxLength = 30
        Me.txtItemCode.Size = New System.Drawing.Size(252, 20)
        Me.txtItemCode.TabIndex = 1
        Me.txtItemCode.Tag = "Item Code"
        '
        'cmbItemGroup
        '
        Me.cmbItemGroup.EditValue = ""
        Me.cmbItemGroup.Location = New System.Drawing.Point(111, 234)
        Me.cmbItemGroup.Name = "cmbItemGroup"
        Me.cmbItemGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemGroup.Properties.NullText = ""
        Me.cmbItemGroup.Properties.PopupWidth = 500
        Me.cmbItemGroup.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.cmbItemGroup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cmbItemGroup.Size = New System.Drawing.Size(329, 20)
        Me.cmbItemGroup.TabIndex = 12
        '
        'cmbItemCategory
        '
        Me.cmbItemCategory.EditValue = ""
        Me.cmbItemCategory.Location = New System.Drawing.Point(111, 208)
        Me.cmbItemCategory.Name = "cmbItemCategory"
        Me.cmbItemCategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemCategory.Properties.NullText = ""
        Me.cmbItemCategory.Properties.PopupWidth = 500
        Me.cmbItemCategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.cmbItemCategory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cmbItemCategory.Size = New System.Drawing.Size(329, 20)
        Me.cmbItemCategory.TabIndex = 10
        '
        'lblShelfLifeDay
        '
        Me.lblShelfLifeDay.AutoSize = True
        Me.lblShelfLifeDay.BackColor = System.Drawing.Color.Transparent
        Me.lblShelfLifeDay.Location = New System.Drawing.Point(191, 263)
        Me.lblShelfLifeDay.Name = "lblShelfLifeDay"
        Me.lblShelfLifeDay.Size = New System.Drawing.Size(31, 13)
        Me.lblShelfLifeDay.TabIndex = 15
        Me.lblShelfLifeDay.Text = "Days"
        Me.lblShelfLifeDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemEpc
        '
        Me.txtItemEpc.Location = New System.Drawing.Point(111, 357)
        Me.txtItemEpc.Name = "txtItemEpc"
        Me.txtItemEpc.Size = New System.Drawing.Size(183, 20)
        Me.txtItemEpc.TabIndex = 27
        Me.txtItemEpc.Tag = "EPC Code"
        '
        'txtItemDimension
        '
        Me.txtItemDimension.Location = New System.Drawing.Point(111, 333)
        Me.txtItemDimension.Name = "txtItemDimension"
        Me.txtItemDimension.Size = New System.Drawing.Size(329, 20)
        Me.txtItemDimension.TabIndex = 25
        Me.txtItemDimension.Tag = "Dimension L x W x H"
        '
        'txtLeadTime
        '
        Me.txtLeadTime.Location = New System.Drawing.Point(111, 286)
        Me.txtLeadTime.Name = "txtLeadTime"
        Me.txtLeadTime.Size = New System.Drawing.Size(74, 20)
        Me.txtLeadTime.TabIndex = 17
        '
        'txtShelfLife
        '
        Me.txtShelfLife.Location = New System.Drawing.Point(111, 260)
        Me.txtShelfLife.Name = "txtShelfLife"
        Me.txtShelfLife.Size = New System.Drawing.Size(74, 20)
        Me.txtShelfLife.TabIndex = 14
        '
        'cmbItemRetrieve
        '
        Me.cmbItemRetrieve.Location = New System.Drawing.Point(111, 183)
        Me.cmbItemRetrieve.Name = "cmbItemRetrieve"
        Me.cmbItemRetrieve.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbItemRetrieve.Properties.Items.AddRange(New Object() {"FIFO", "LIFO", "FEFO"})
        Me.cmbItemRetrieve.Size = New System.Drawing.Size(126, 20)
        Me.cmbItemRetrieve.TabIndex = 8
        '
        'lblEpcCode
        '
        Me.lblEpcCode.AutoSize = True
        Me.lblEpcCode.BackColor = System.Drawing.Color.Transparent
        Me.lblEpcCode.Location = New System.Drawing.Point(47, 360)
        Me.lblEpcCode.Name = "lblEpcCode"
        Me.lblEpcCode.Size = New System.Drawing.Size(58, 13)
        Me.lblEpcCode.TabIndex = 26
        Me.lblEpcCode.Text = "EPC Code"
        Me.lblEpcCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemDimension
        '
        Me.lblItemDimension.AutoSize = True
        Me.lblItemDimension.BackColor = System.Drawing.Color.Transparent
        Me.lblItemDimension.Location = New System.Drawing.Point(4, 313)
        Me.lblItemDimension.Name = "lblItemDimension"
        Me.lblItemDimension.Size = New System.Drawing.Size(101, 13)
        Me.lblItemDimension.TabIndex = 22
        Me.lblItemDimension.Text = "Dimension (L x W x H)"
        Me.lblItemDimension.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblItemLeadTime
        '
        Me.lblItemLeadTime.AutoSize = True
        Me.lblItemLeadTime.BackColor = System.Drawing.Color.Transparent
        Me.lblItemLeadTime.Location = New System.Drawing.Point(23, 289)
        Me.lblItemLeadTime.Name = "lblItemLeadTime"
        Me.lblItemLeadTime.Size = New System.Drawing.Size(82, 13)
        Me.lblItemLeadTime.TabIndex = 16
        Me.lblItemLeadTime.Text = "Lead Time(Days)"
        Me.lblItemLeadTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblitemShelflife
        '
        Me.lblitemShelflife.AutoSize = True
        Me.lblitemShelflife.BackColor = System.Drawing.Color.Transparent
        Me.lblitemShelflife.Location = New System.Drawing.Point(25, 263)
        Me.lblitemShelflife.Name = "lblitemShelflife"
        Me.lblitemShelflife.Size = New System.Drawing.Size(80, 13)
        Me.lblitemShelflife.TabIndex = 13
        Me.lblitemShelflife.Text = "Shelf Life (Days)"
        Me.lblitemShelflife.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemGroup
        '
        Me.lblItemGroup.AutoSize = True
        Me.lblItemGroup.BackColor = System.Drawing.Color.Transparent
        Me.lblItemGroup.Location = New System.Drawing.Point(26, 237)
        Me.lblItemGroup.Name = "lblItemGroup"
        Me.lblItemGroup.Size = New System.Drawing.Size(79, 13)
        Me.lblItemGroup.TabIndex = 11
        Me.lblItemGroup.Text = "Product Group"
        Me.lblItemGroup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblitemCategory
        '
        Me.lblitemCategory.AutoSize = True
        Me.lblitemCategory.BackColor = System.Drawing.Color.Transparent
        Me.lblitemCategory.Location = New System.Drawing.Point(22, 210)
        Me.lblitemCategory.Name = "lblitemCategory"
        Me.lblitemCategory.Size = New System.Drawing.Size(81, 13)
        Me.lblitemCategory.TabIndex = 9
        Me.lblitemCategory.Text = "Product Category"
        Me.lblitemCategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemRetrieve
        '
        Me.lblItemRetrieve.AutoSize = True
        Me.lblItemRetrieve.BackColor = System.Drawing.Color.Transparent
        Me.lblItemRetrieve.Location = New System.Drawing.Point(34, 177)
        Me.lblItemRetrieve.Name = "lblItemRetrieve"
        Me.lblItemRetrieve.Size = New System.Drawing.Size(71, 26)
        Me.lblItemRetrieve.TabIndex = 7
        Me.lblItemRetrieve.Text = "Inventory " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Retrieval Method"
        Me.lblItemRetrieve.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblitemSpec
        '
        Me.lblitemSpec.AutoSize = True
        Me.lblitemSpec.BackColor = System.Drawing.Color.Transparent
        Me.lblitemSpec.Location = New System.Drawing.Point(9, 137)
        Me.lblitemSpec.Name = "lblitemSpec"
        Me.lblitemSpec.Size = New System.Drawing.Size(96, 13)
        Me.lblitemSpec.TabIndex = 5
        Me.lblitemSpec.Text = "Product Specefiction"
        Me.lblitemSpec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblitemDesc
        '
        Me.lblitemDesc.AutoSize = True
        Me.lblitemDesc.BackColor = System.Drawing.Color.Transparent
        Me.lblitemDesc.Location = New System.Drawing.Point(16, 82)
        Me.lblitemDesc.Name = "lblitemDesc"
        Me.lblitemDesc.Size = New System.Drawing.Size(89, 13)
        Me.lblitemDesc.TabIndex = 2
        Me.lblitemDesc.Text = "Product Description"
        Me.lblitemDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblItemCode
        '
        Me.lblItemCode.AutoSize = True
        Me.lblItemCode.BackColor = System.Drawing.Color.Transparent
        Me.lblItemCode.Location = New System.Drawing.Point(44, 29)
        Me.lblItemCode.Name = "lblItemCode"
        Me.lblItemCode.Size = New System.Drawing.Size(61, 13)
        Me.lblItemCode.TabIndex = 0
        Me.lblItemCode.Text = "Product Code"
        Me.lblItemCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XtraTabPageCustom
        '
        Me.XtraTabPageCustom.Controls.Add(Me.LayoutControlProductCustomInfo)
        Me.XtraTabPageCustom.Image = CType(resources.GetObject("XtraTabPageCustom.Image"), System.Drawing.Image)
        Me.XtraTabPageCustom.Name = "XtraTabPageCustom"
        Me.XtraTabPageCustom.Size = New System.Drawing.Size(962, 557)
        Me.XtraTabPageCustom.Text = "Custom Fields"
        '
        'LayoutControlProductCustomInfo
        '
        Me.LayoutControlProductCustomInfo.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlProductCustomInfo.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlProductCustomInfo.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlProductCustomInfo.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col15)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col14)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col13)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col8)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col12)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col11)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col10)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col9)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col7)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col6)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col4)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col5)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col3)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col2)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.reserve_col1)
        Me.LayoutControlProductCustomInfo.Controls.Add(Me.sbCustomization)
        Me.LayoutControlProductCustomInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlProductCustomInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlProductCustomInfo.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem16, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem11, Me.LayoutControlItem12})
        Me.LayoutControlProductCustomInfo.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlProductCustomInfo.LookAndFeel.SkinName = "Blue"
        Me.LayoutControlProductCustomInfo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlProductCustomInfo.Name = "LayoutControlProductCustomInfo"
        Me.LayoutControlProductCustomInfo.Root = Me.LayoutControlGroup1
        Me.LayoutControlProductCustomInfo.Size = New System.Drawing.Size(962, 557)
        Me.LayoutControlProductCustomInfo.TabIndex = 9
        Me.LayoutControlProductCustomInfo.Text = "Product Info"
        '
        'reserve_col15
        '
        Me.reserve_col15.Location = New System.Drawing.Point(65, 8)
        Me.reserve_col15.Name = "reserve_col15"
        Me.reserve_col15.Size = New System.Drawing.Size(353, 205)
        Me.reserve_col15.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col15.TabIndex = 29
        Me.reserve_col15.Tag = "reserve_col15"
        '
        'reserve_col14
        '
        Me.reserve_col14.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.reserve_col14.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col14.Name = "reserve_col14"
        Me.reserve_col14.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col14.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col14.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col14.TabIndex = 28
        Me.reserve_col14.Tag = "reserve_col14"
        '
        'reserve_col13
        '
        Me.reserve_col13.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.reserve_col13.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col13.Name = "reserve_col13"
        Me.reserve_col13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col13.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col13.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col13.TabIndex = 27
        Me.reserve_col13.Tag = "reserve_col13"
        '
        'reserve_col8
        '
        Me.reserve_col8.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col8.Name = "reserve_col8"
        Me.reserve_col8.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col8.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col8.TabIndex = 26
        Me.reserve_col8.Tag = "reserve_col8"
        '
        'reserve_col12
        '
        Me.reserve_col12.EditValue = Nothing
        Me.reserve_col12.Location = New System.Drawing.Point(90, 8)
        Me.reserve_col12.Name = "reserve_col12"
        Me.reserve_col12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.reserve_col12.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col12.Size = New System.Drawing.Size(328, 20)
        Me.reserve_col12.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col12.TabIndex = 22
        Me.reserve_col12.Tag = "reserve_col12"
        '
        'reserve_col11
        '
        Me.reserve_col11.EditValue = Nothing
        Me.reserve_col11.Location = New System.Drawing.Point(90, 8)
        Me.reserve_col11.Name = "reserve_col11"
        Me.reserve_col11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.reserve_col11.Properties.VistaDisplayMode = DevExpress.Utils.DefaultBoolean.[True]
        Me.reserve_col11.Properties.VistaEditTime = DevExpress.Utils.DefaultBoolean.[True]
        Me.reserve_col11.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col11.Size = New System.Drawing.Size(328, 20)
        Me.reserve_col11.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col11.TabIndex = 21
        Me.reserve_col11.Tag = "reserve_col11"
        '
        'reserve_col10
        '
        Me.reserve_col10.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col10.Name = "reserve_col10"
        Me.reserve_col10.Properties.Caption = "reserve_col10"
        Me.reserve_col10.Size = New System.Drawing.Size(321, 18)
        Me.reserve_col10.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col10.TabIndex = 20
        Me.reserve_col10.Tag = "reserve_col10"
        '
        'reserve_col9
        '
        Me.reserve_col9.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col9.Name = "reserve_col9"
        Me.reserve_col9.Properties.Caption = "reserve_col9"
        Me.reserve_col9.Size = New System.Drawing.Size(321, 18)
        Me.reserve_col9.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col9.TabIndex = 19
        Me.reserve_col9.Tag = "reserve_col9"
        '
        'reserve_col7
        '
        Me.reserve_col7.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col7.Name = "reserve_col7"
        Me.reserve_col7.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col7.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col7.TabIndex = 18
        Me.reserve_col7.Tag = "reserve_col7"
        '
        'reserve_col6
        '
        Me.reserve_col6.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col6.Name = "reserve_col6"
        Me.reserve_col6.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col6.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col6.TabIndex = 17
        Me.reserve_col6.Tag = "reserve_col6"
        '
        'reserve_col4
        '
        Me.reserve_col4.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col4.Name = "reserve_col4"
        Me.reserve_col4.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col4.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col4.TabIndex = 15
        Me.reserve_col4.Tag = "reserve_col4"
        '
        'reserve_col5
        '
        Me.reserve_col5.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col5.Name = "reserve_col5"
        Me.reserve_col5.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col5.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col5.TabIndex = 16
        Me.reserve_col5.Tag = "reserve_col5"
        '
        'reserve_col3
        '
        Me.reserve_col3.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col3.Name = "reserve_col3"
        Me.reserve_col3.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col3.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col3.TabIndex = 14
        Me.reserve_col3.Tag = "reserve_col3"
        '
        'reserve_col2
        '
        Me.reserve_col2.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col2.Name = "reserve_col2"
        Me.reserve_col2.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col2.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col2.TabIndex = 13
        Me.reserve_col2.Tag = "reserve_col2"
        '
        'reserve_col1
        '
        Me.reserve_col1.Location = New System.Drawing.Point(97, 8)
        Me.reserve_col1.Name = "reserve_col1"
        Me.reserve_col1.Size = New System.Drawing.Size(321, 20)
        Me.reserve_col1.StyleController = Me.LayoutControlProductCustomInfo
        Me.reserve_col1.TabIndex = 12
        Me.reserve_col1.Tag = "reserve_col1"
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(8, 526)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(29, 24)
        Me.sbCustomization.StyleController = Me.LayoutControlProductCustomInfo
        Me.sbCustomization.TabIndex = 11
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Refer Chart"
        Me.sbCustomization.ToolTipTitle = "Legend"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.reserve_col1
        Me.LayoutControlItem1.CustomizationFormText = "TextBox"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem1.Tag = "reserve_col1"
        Me.LayoutControlItem1.Text = "TextBox"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.reserve_col2
        Me.LayoutControlItem3.CustomizationFormText = "TextBox"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem3.Tag = "reserve_col2"
        Me.LayoutControlItem3.Text = "TextBox"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.reserve_col3
        Me.LayoutControlItem4.CustomizationFormText = "TextBox"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem4.Tag = "reserve_col3"
        Me.LayoutControlItem4.Text = "TextBox"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.reserve_col4
        Me.LayoutControlItem5.CustomizationFormText = "TextBox"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem5.Tag = "reserve_col4"
        Me.LayoutControlItem5.Text = "TextBox"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.reserve_col5
        Me.LayoutControlItem6.CustomizationFormText = "TextBox"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem6.Tag = "reserve_col5"
        Me.LayoutControlItem6.Text = "TextBox"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.reserve_col6
        Me.LayoutControlItem7.CustomizationFormText = "TextBox"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem7.Tag = "reserve_col6"
        Me.LayoutControlItem7.Text = "TextBox"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.reserve_col7
        Me.LayoutControlItem8.CustomizationFormText = "TextBox"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem8.Tag = "reserve_col7"
        Me.LayoutControlItem8.Text = "TextBox"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.reserve_col8
        Me.LayoutControlItem16.CustomizationFormText = "TextBox"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem16.Tag = "reserve_col8"
        Me.LayoutControlItem16.Text = "TextBox"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.reserve_col9
        Me.LayoutControlItem9.CustomizationFormText = "Checkbox"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(421, 29)
        Me.LayoutControlItem9.Tag = "reserve_col9"
        Me.LayoutControlItem9.Text = "Checkbox"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.reserve_col10
        Me.LayoutControlItem10.CustomizationFormText = "Checkbox"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(421, 29)
        Me.LayoutControlItem10.Tag = "reserve_col10"
        Me.LayoutControlItem10.Text = "Checkbox"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.reserve_col13
        Me.LayoutControlItem13.CustomizationFormText = "Spinedit"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem13.Tag = "reserve_col13"
        Me.LayoutControlItem13.Text = "Spinedit"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.reserve_col14
        Me.LayoutControlItem14.CustomizationFormText = "Spinedit"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem14.Tag = "reserve_col14"
        Me.LayoutControlItem14.Text = "Spinedit"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.reserve_col15
        Me.LayoutControlItem15.CustomizationFormText = "Memo"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(421, 216)
        Me.LayoutControlItem15.Tag = "reserve_col15"
        Me.LayoutControlItem15.Text = "Memo"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.reserve_col11
        Me.LayoutControlItem11.CustomizationFormText = "Datetime"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem11.Tag = "reserve_col11"
        Me.LayoutControlItem11.Text = "Datetime"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.reserve_col12
        Me.LayoutControlItem12.CustomizationFormText = "Date"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(421, 31)
        Me.LayoutControlItem12.Tag = "reserve_col12"
        Me.LayoutControlItem12.Text = "Date"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(84, 20)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Main"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.LayoutControlItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(962, 557)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(40, 518)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(381, 35)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.sbCustomization
        Me.LayoutControlItem2.CustomizationFormText = "Custom Fields"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 518)
        Me.LayoutControlItem2.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "Custom Fields"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(421, 518)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(421, 0)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(537, 553)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(894, 607)
        Me.cmdClose.LookAndFeel.SkinName = "Blue"
        Me.cmdClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "&Close"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(800, 607)
        Me.cmdSave.LookAndFeel.SkinName = "Blue"
        Me.cmdSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "&Save"
        '
        'ToolTipItem
        '
        Me.ToolTipItem.IconSize = DevExpress.Utils.ToolTipIconSize.Small
        Me.ToolTipItem.InitialDelay = 1
        Me.ToolTipItem.Rounded = True
        Me.ToolTipItem.ShowBeak = True
        Me.ToolTipItem.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'ToolTipReorderlvl
        '
        Me.ToolTipReorderlvl.IconSize = DevExpress.Utils.ToolTipIconSize.Small
        Me.ToolTipReorderlvl.InitialDelay = 1
        Me.ToolTipReorderlvl.Rounded = True
        Me.ToolTipReorderlvl.ShowBeak = True
        Me.ToolTipReorderlvl.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(345, 182)
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {"MANUAL", "HALF-AUTO", "AUTO"})
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(95, 20)
        Me.ComboBoxEdit1.TabIndex = 34
        '
        'XtraFrmProduct
        '
        Me.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 634)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmProduct"
        Me.Text = "Product(s) Control"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPageMain.ResumeLayout(False)
        CType(Me.PicItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlAlternate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlAlternate.ResumeLayout(False)
        CType(Me.GridCtrlItemAlt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewItemAlt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlItemUOM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlItemUOM.ResumeLayout(False)
        CType(Me.GridCtrlUOMMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewUOMMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlPacking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlPacking.ResumeLayout(False)
        CType(Me.GridCtrlPacking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPacking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtReorderQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMinLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReorderlvl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMaxLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InventoryLevelPicture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpCtrlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpCtrlMain.ResumeLayout(False)
        Me.GrpCtrlMain.PerformLayout()
        CType(Me.cmbDefOUTUOM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupplierPartNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemWarranty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemManufacturer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemSpec.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemdesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemCategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemEpc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemDimension.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLeadTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtShelfLife.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbItemRetrieve.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPageCustom.ResumeLayout(False)
        CType(Me.LayoutControlProductCustomInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlProductCustomInfo.ResumeLayout(False)
        CType(Me.reserve_col15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

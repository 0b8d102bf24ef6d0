Partial Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmStorage))
        Me.cmdsearch = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlINCustom = New DevExpress.XtraLayout.LayoutControl()
        Me.txtBasedUOM = New DevExpress.XtraEditors.TextEdit()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.LocationMap = New Chronos.EStockCard.XtraUserCtrlLocationMap()
        Me.PicItem = New DevExpress.XtraEditors.PictureEdit()
        Me.ItemLookupEdit = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridCtrlLocationResult = New DevExpress.XtraGrid.GridControl()
        Me.GridViewLocationResult = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.itemUOMLookup = New DevExpress.XtraEditors.LookUpEdit()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAgain = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddItems = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAddInfo = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSelectLoc = New DevExpress.XtraEditors.SimpleButton()
        Me.PCanvasMap = New Chronos.CPM.Controls.PCanvas()
        Me.TxtQty = New DevExpress.XtraEditors.TextEdit()
        Me.cmdMultipleItem = New DevExpress.XtraEditors.SimpleButton()
        Me.MemoResult = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdReprint = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LcItemPicture = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycItemCloseButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemAgainButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemConfirmButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lycItemSCustomize = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycItemQty = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycChronosSearch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LycItemLookupUOm = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemMultipleItems = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lycAddInfoButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemLookupEdit = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycBaseUOM = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroupFloorMap = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItemNewLocationMap = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemSelectLocButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycItemGridLooKup = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycItemReprintButton = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycAddItems = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControlINCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlINCustom.SuspendLayout()
        CType(Me.txtBasedUOM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraScrollableControl1.SuspendLayout()
        CType(Me.PicItem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridCtrlLocationResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewLocationResult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.itemUOMLookup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtQty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoResult.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LcItemPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemCloseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemAgainButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemConfirmButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemSCustomize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycChronosSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LycItemLookupUOm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemMultipleItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycAddInfoButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemLookupEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycBaseUOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupFloorMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemNewLocationMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemSelectLocButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemGridLooKup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycItemReprintButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycAddItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdsearch
        '
        Me.cmdsearch.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(796936), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsearch.Appearance.Options.UseFont = True
        Me.cmdsearch.Location = New System.Drawing.Point(223, 142)
        Me.cmdsearch.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(796952)
        Me.cmdsearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdsearch.Name = ResourceStrings.StringTable.GetString(796978)
        Me.cmdsearch.Size = New System.Drawing.Size(142, 25)
        Me.cmdsearch.TabIndex = 5
        Me.cmdsearch.Text = ResourceStrings.StringTable.GetString(797000)
        Me.cmdsearch.ToolTip = ResourceStrings.StringTable.GetString(797034)
        '
        'LayoutControlINCustom
        '
        Me.LayoutControlINCustom.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlINCustom.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlINCustom.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlINCustom.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlINCustom.Controls.Add(Me.txtBasedUOM)
        Me.LayoutControlINCustom.Controls.Add(Me.XtraScrollableControl1)
        Me.LayoutControlINCustom.Controls.Add(Me.PicItem)
        Me.LayoutControlINCustom.Controls.Add(Me.ItemLookupEdit)
        Me.LayoutControlINCustom.Controls.Add(Me.GridCtrlLocationResult)
        Me.LayoutControlINCustom.Controls.Add(Me.sbCustomization)
        Me.LayoutControlINCustom.Controls.Add(Me.itemUOMLookup)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdClose)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdAgain)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdAddItems)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdConfirm)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdAddInfo)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdSelectLoc)
        Me.LayoutControlINCustom.Controls.Add(Me.PCanvasMap)
        Me.LayoutControlINCustom.Controls.Add(Me.TxtQty)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdsearch)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdMultipleItem)
        Me.LayoutControlINCustom.Controls.Add(Me.MemoResult)
        Me.LayoutControlINCustom.Controls.Add(Me.cmdReprint)
        Me.LayoutControlINCustom.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlINCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlINCustom.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LcItemPicture, Me.LayoutControlItem7})
        Me.LayoutControlINCustom.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlINCustom.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(797186)
        Me.LayoutControlINCustom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LayoutControlINCustom.Name = ResourceStrings.StringTable.GetString(797212)
        Me.LayoutControlINCustom.OptionsView.ShareLookAndFeelWithChildren = False
        Me.LayoutControlINCustom.Root = Me.LayoutControlGroup1
        Me.LayoutControlINCustom.Size = New System.Drawing.Size(1099, 697)
        Me.LayoutControlINCustom.TabIndex = 0
        '
        'txtBasedUOM
        '
        Me.txtBasedUOM.Location = New System.Drawing.Point(94, 109)
        Me.txtBasedUOM.Name = ResourceStrings.StringTable.GetString(797258)
        Me.txtBasedUOM.Properties.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797284), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBasedUOM.Properties.Appearance.Options.UseFont = True
        Me.txtBasedUOM.Properties.ReadOnly = True
        Me.txtBasedUOM.Size = New System.Drawing.Size(304, 25)
        Me.txtBasedUOM.TabIndex = 18
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.LocationMap)
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(17, 221)
        Me.XtraScrollableControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraScrollableControl1.Name = ResourceStrings.StringTable.GetString(797300)
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(1066, 424)
        Me.XtraScrollableControl1.TabIndex = 16
        '
        'LocationMap
        '
        Me.LocationMap.DrawingIDCollection = Nothing
        Me.LocationMap.DrawRectangleArray = Nothing
        Me.LocationMap.Location = New System.Drawing.Point(0, 0)
        Me.LocationMap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LocationMap.Name = ResourceStrings.StringTable.GetString(797348)
        Me.LocationMap.Size = New System.Drawing.Size(1055, 470)
        Me.LocationMap.TabIndex = 0
        '
        'PicItem
        '
        Me.PicItem.Location = New System.Drawing.Point(63, 657)
        Me.PicItem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PicItem.Name = ResourceStrings.StringTable.GetString(797374)
        Me.PicItem.Properties.ShowMenu = False
        Me.PicItem.Size = New System.Drawing.Size(222, 31)
        Me.PicItem.TabIndex = 15
        '
        'ItemLookupEdit
        '
        Me.ItemLookupEdit.EditValue = ""
        Me.ItemLookupEdit.Location = New System.Drawing.Point(97, 40)
        Me.ItemLookupEdit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ItemLookupEdit.Name = ResourceStrings.StringTable.GetString(797392)
        Me.ItemLookupEdit.Properties.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797424), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemLookupEdit.Properties.Appearance.Options.UseFont = True
        Me.ItemLookupEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ItemLookupEdit.Properties.ImmediatePopup = True
        Me.ItemLookupEdit.Properties.NullText = ""
        Me.ItemLookupEdit.Properties.PopupFormMinSize = New System.Drawing.Size(600, 300)
        Me.ItemLookupEdit.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.ItemLookupEdit.Properties.View = Me.GridLookUpEdit1View
        Me.ItemLookupEdit.Size = New System.Drawing.Size(188, 25)
        Me.ItemLookupEdit.TabIndex = 0
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = ResourceStrings.StringTable.GetString(797440)
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'GridCtrlLocationResult
        '
        Me.GridCtrlLocationResult.EmbeddedNavigator.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797482), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridCtrlLocationResult.EmbeddedNavigator.Appearance.Options.UseFont = True
        Me.GridCtrlLocationResult.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridCtrlLocationResult.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797498), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridCtrlLocationResult.Location = New System.Drawing.Point(416, 40)
        Me.GridCtrlLocationResult.MainView = Me.GridViewLocationResult
        Me.GridCtrlLocationResult.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridCtrlLocationResult.Name = ResourceStrings.StringTable.GetString(797514)
        Me.GridCtrlLocationResult.Size = New System.Drawing.Size(667, 94)
        Me.GridCtrlLocationResult.TabIndex = 6
        Me.GridCtrlLocationResult.TabStop = False
        Me.GridCtrlLocationResult.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewLocationResult})
        '
        'GridViewLocationResult
        '
        Me.GridViewLocationResult.Appearance.Row.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797562), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewLocationResult.Appearance.Row.Options.UseFont = True
        Me.GridViewLocationResult.GridControl = Me.GridCtrlLocationResult
        Me.GridViewLocationResult.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.GridViewLocationResult.Name = ResourceStrings.StringTable.GetString(797578)
        Me.GridViewLocationResult.OptionsView.ColumnAutoWidth = False
        Me.GridViewLocationResult.OptionsView.ShowGroupPanel = False
        Me.GridViewLocationResult.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject(ResourceStrings.StringTable.GetString(797626)), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(12, 661)
        Me.sbCustomization.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sbCustomization.Name = ResourceStrings.StringTable.GetString(797672)
        Me.sbCustomization.Size = New System.Drawing.Size(35, 24)
        Me.sbCustomization.TabIndex = 7
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = ResourceStrings.StringTable.GetString(797706)
        Me.sbCustomization.ToolTipTitle = ResourceStrings.StringTable.GetString(797746)
        '
        'itemUOMLookup
        '
        Me.itemUOMLookup.EditValue = ""
        Me.itemUOMLookup.Location = New System.Drawing.Point(224, 76)
        Me.itemUOMLookup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.itemUOMLookup.Name = ResourceStrings.StringTable.GetString(797758)
        Me.itemUOMLookup.Properties.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797788), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.itemUOMLookup.Properties.Appearance.Options.UseFont = True
        Me.itemUOMLookup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.itemUOMLookup.Properties.NullText = ""
        Me.itemUOMLookup.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.itemUOMLookup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.itemUOMLookup.Size = New System.Drawing.Size(91, 25)
        Me.itemUOMLookup.TabIndex = 3
        Me.itemUOMLookup.ToolTip = ResourceStrings.StringTable.GetString(797804)
        '
        'cmdClose
        '
        Me.cmdClose.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(797842), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(999, 661)
        Me.cmdClose.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(797858)
        Me.cmdClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdClose.Name = ResourceStrings.StringTable.GetString(797884)
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = ResourceStrings.StringTable.GetString(797904)
        Me.cmdClose.ToolTip = ResourceStrings.StringTable.GetString(797918)
        '
        'cmdAgain
        '
        Me.cmdAgain.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(798006), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAgain.Appearance.Options.UseFont = True
        Me.cmdAgain.Location = New System.Drawing.Point(899, 661)
        Me.cmdAgain.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(798022)
        Me.cmdAgain.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAgain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdAgain.Name = ResourceStrings.StringTable.GetString(798048)
        Me.cmdAgain.Size = New System.Drawing.Size(89, 24)
        Me.cmdAgain.TabIndex = 10
        Me.cmdAgain.Text = ResourceStrings.StringTable.GetString(798068)
        Me.cmdAgain.ToolTip = ResourceStrings.StringTable.GetString(798082)
        '
        'cmdAddItems
        '
        Me.cmdAddItems.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(798122), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddItems.Appearance.Options.UseFont = True
        Me.cmdAddItems.Location = New System.Drawing.Point(775, 661)
        Me.cmdAddItems.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(798138)
        Me.cmdAddItems.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdAddItems.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdAddItems.Name = ResourceStrings.StringTable.GetString(798164)
        Me.cmdAddItems.Size = New System.Drawing.Size(113, 25)
        Me.cmdAddItems.TabIndex = 17
        Me.cmdAddItems.Text = ResourceStrings.StringTable.GetString(798190)
        Me.cmdAddItems.ToolTip = ResourceStrings.StringTable.GetString(798212)
        '
        'cmdConfirm
        '
        Me.cmdConfirm.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(798244), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirm.Appearance.Options.UseFont = True
        Me.cmdConfirm.Location = New System.Drawing.Point(575, 661)
        Me.cmdConfirm.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(798260)
        Me.cmdConfirm.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdConfirm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdConfirm.Name = ResourceStrings.StringTable.GetString(798286)
        Me.cmdConfirm.Size = New System.Drawing.Size(89, 24)
        Me.cmdConfirm.TabIndex = 7
        Me.cmdConfirm.Text = ResourceStrings.StringTable.GetString(798310)
        Me.cmdConfirm.ToolTip = ResourceStrings.StringTable.GetString(798328)
        '
        'cmdAddInfo
        '
        Me.cmdAddInfo.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(798482), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddInfo.Appearance.Options.UseFont = True
        Me.cmdAddInfo.Location = New System.Drawing.Point(103, 142)
        Me.cmdAddInfo.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(798498)
        Me.cmdAddInfo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdAddInfo.Name = ResourceStrings.StringTable.GetString(798524)
        Me.cmdAddInfo.Size = New System.Drawing.Size(109, 25)
        Me.cmdAddInfo.TabIndex = 4
        Me.cmdAddInfo.Text = ResourceStrings.StringTable.GetString(798548)
        Me.cmdAddInfo.ToolTip = ResourceStrings.StringTable.GetString(798568)
        '
        'cmdSelectLoc
        '
        Me.cmdSelectLoc.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(798698), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelectLoc.Appearance.Options.UseFont = True
        Me.cmdSelectLoc.Location = New System.Drawing.Point(450, 661)
        Me.cmdSelectLoc.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(798714)
        Me.cmdSelectLoc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdSelectLoc.Name = ResourceStrings.StringTable.GetString(798740)
        Me.cmdSelectLoc.Size = New System.Drawing.Size(114, 25)
        Me.cmdSelectLoc.TabIndex = 12
        Me.cmdSelectLoc.Text = ResourceStrings.StringTable.GetString(798768)
        Me.cmdSelectLoc.ToolTip = ResourceStrings.StringTable.GetString(798792)
        '
        'PCanvasMap
        '
        Me.PCanvasMap.AllowDrop = True
        Me.PCanvasMap.AutoScroll = True
        Me.PCanvasMap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PCanvasMap.Location = New System.Drawing.Point(13, 223)
        Me.PCanvasMap.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PCanvasMap.Name = ResourceStrings.StringTable.GetString(798998)
        Me.PCanvasMap.Selected = Nothing
        Me.PCanvasMap.Size = New System.Drawing.Size(1074, 417)
        Me.PCanvasMap.TabIndex = 8
        Me.PCanvasMap.TabStop = False
        '
        'TxtQty
        '
        Me.TxtQty.Location = New System.Drawing.Point(97, 76)
        Me.TxtQty.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TxtQty.Name = ResourceStrings.StringTable.GetString(799022)
        Me.TxtQty.Properties.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(799038), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtQty.Properties.Appearance.Options.UseFont = True
        Me.TxtQty.Size = New System.Drawing.Size(116, 25)
        Me.TxtQty.TabIndex = 2
        Me.TxtQty.ToolTip = ResourceStrings.StringTable.GetString(799054)
        '
        'cmdMultipleItem
        '
        Me.cmdMultipleItem.AllowFocus = False
        Me.cmdMultipleItem.Location = New System.Drawing.Point(296, 40)
        Me.cmdMultipleItem.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdMultipleItem.Name = ResourceStrings.StringTable.GetString(799092)
        Me.cmdMultipleItem.Size = New System.Drawing.Size(50, 22)
        Me.cmdMultipleItem.TabIndex = 1
        Me.cmdMultipleItem.Text = ResourceStrings.StringTable.GetString(799126)
        Me.cmdMultipleItem.ToolTip = ResourceStrings.StringTable.GetString(799136)
        '
        'MemoResult
        '
        Me.MemoResult.EditValue = ""
        Me.MemoResult.Location = New System.Drawing.Point(13, 564)
        Me.MemoResult.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MemoResult.Name = ResourceStrings.StringTable.GetString(799282)
        Me.MemoResult.Properties.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(799306), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MemoResult.Properties.Appearance.Options.UseFont = True
        Me.MemoResult.Properties.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(799322)
        Me.MemoResult.Properties.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MemoResult.Properties.ReadOnly = True
        Me.MemoResult.Size = New System.Drawing.Size(1074, 78)
        Me.MemoResult.TabIndex = 6
        '
        'cmdReprint
        '
        Me.cmdReprint.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(799348), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReprint.Appearance.Options.UseFont = True
        Me.cmdReprint.Location = New System.Drawing.Point(675, 661)
        Me.cmdReprint.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(799364)
        Me.cmdReprint.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdReprint.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdReprint.Name = ResourceStrings.StringTable.GetString(799390)
        Me.cmdReprint.Size = New System.Drawing.Size(89, 24)
        Me.cmdReprint.TabIndex = 8
        Me.cmdReprint.Text = ResourceStrings.StringTable.GetString(799414)
        Me.cmdReprint.ToolTip = ResourceStrings.StringTable.GetString(799432)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.MemoResult
        Me.LayoutControlItem6.CustomizationFormText = ResourceStrings.StringTable.GetString(799516)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 287)
        Me.LayoutControlItem6.Name = ResourceStrings.StringTable.GetString(799566)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(932, 74)
        Me.LayoutControlItem6.Text = ResourceStrings.StringTable.GetString(799596)
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LcItemPicture
        '
        Me.LcItemPicture.Control = Me.PicItem
        Me.LcItemPicture.CustomizationFormText = ResourceStrings.StringTable.GetString(799646)
        Me.LcItemPicture.Location = New System.Drawing.Point(46, 526)
        Me.LcItemPicture.Name = ResourceStrings.StringTable.GetString(799674)
        Me.LcItemPicture.Size = New System.Drawing.Size(201, 36)
        Me.LcItemPicture.Text = ResourceStrings.StringTable.GetString(799704)
        Me.LcItemPicture.TextLocation = DevExpress.Utils.Locations.Top
        Me.LcItemPicture.TextSize = New System.Drawing.Size(0, 0)
        Me.LcItemPicture.TextToControlDistance = 0
        Me.LcItemPicture.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.PCanvasMap
        Me.LayoutControlItem7.CustomizationFormText = ResourceStrings.StringTable.GetString(799734)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = ResourceStrings.StringTable.GetString(799768)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(932, 350)
        Me.LayoutControlItem7.Text = ResourceStrings.StringTable.GetString(799794)
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseBorderColor = True
        Me.LayoutControlGroup1.CustomizationFormText = ResourceStrings.StringTable.GetString(799828)
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemCloseButton, Me.lycItemAgainButton, Me.lycItemConfirmButton, Me.EmptySpaceItem1, Me.lycItemSCustomize, Me.LayoutControlGroup4, Me.LayoutControlGroupFloorMap, Me.lycItemSelectLocButton, Me.LayoutControlGroup2, Me.lycItemReprintButton, Me.lycAddItems})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = ResourceStrings.StringTable.GetString(799870)
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1099, 697)
        Me.LayoutControlGroup1.Text = ResourceStrings.StringTable.GetString(799912)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lycItemCloseButton
        '
        Me.lycItemCloseButton.Control = Me.cmdClose
        Me.lycItemCloseButton.CustomizationFormText = ResourceStrings.StringTable.GetString(799954)
        Me.lycItemCloseButton.Location = New System.Drawing.Point(987, 649)
        Me.lycItemCloseButton.MaxSize = New System.Drawing.Size(100, 35)
        Me.lycItemCloseButton.MinSize = New System.Drawing.Size(100, 35)
        Me.lycItemCloseButton.Name = ResourceStrings.StringTable.GetString(799982)
        Me.lycItemCloseButton.Size = New System.Drawing.Size(100, 36)
        Me.lycItemCloseButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemCloseButton.Text = ResourceStrings.StringTable.GetString(800022)
        Me.lycItemCloseButton.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemCloseButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemCloseButton.TextToControlDistance = 0
        Me.lycItemCloseButton.TextVisible = False
        '
        'lycItemAgainButton
        '
        Me.lycItemAgainButton.Control = Me.cmdAgain
        Me.lycItemAgainButton.CustomizationFormText = ResourceStrings.StringTable.GetString(800062)
        Me.lycItemAgainButton.Location = New System.Drawing.Point(887, 649)
        Me.lycItemAgainButton.MaxSize = New System.Drawing.Size(100, 35)
        Me.lycItemAgainButton.MinSize = New System.Drawing.Size(100, 35)
        Me.lycItemAgainButton.Name = ResourceStrings.StringTable.GetString(800090)
        Me.lycItemAgainButton.Size = New System.Drawing.Size(100, 36)
        Me.lycItemAgainButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemAgainButton.Text = ResourceStrings.StringTable.GetString(800130)
        Me.lycItemAgainButton.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemAgainButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemAgainButton.TextToControlDistance = 0
        Me.lycItemAgainButton.TextVisible = False
        '
        'lycItemConfirmButton
        '
        Me.lycItemConfirmButton.Control = Me.cmdConfirm
        Me.lycItemConfirmButton.CustomizationFormText = ResourceStrings.StringTable.GetString(800170)
        Me.lycItemConfirmButton.Location = New System.Drawing.Point(563, 649)
        Me.lycItemConfirmButton.MaxSize = New System.Drawing.Size(100, 35)
        Me.lycItemConfirmButton.MinSize = New System.Drawing.Size(100, 35)
        Me.lycItemConfirmButton.Name = ResourceStrings.StringTable.GetString(800202)
        Me.lycItemConfirmButton.Size = New System.Drawing.Size(100, 36)
        Me.lycItemConfirmButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemConfirmButton.Text = ResourceStrings.StringTable.GetString(800246)
        Me.lycItemConfirmButton.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemConfirmButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemConfirmButton.TextToControlDistance = 0
        Me.lycItemConfirmButton.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AppearanceItemCaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.EmptySpaceItem1.AppearanceItemCaption.Options.UseBackColor = True
        Me.EmptySpaceItem1.CustomizationFormText = ResourceStrings.StringTable.GetString(800290)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(46, 649)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(110, 30)
        Me.EmptySpaceItem1.Name = ResourceStrings.StringTable.GetString(800324)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(392, 36)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = ResourceStrings.StringTable.GetString(800358)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lycItemSCustomize
        '
        Me.lycItemSCustomize.Control = Me.sbCustomization
        Me.lycItemSCustomize.CustomizationFormText = ResourceStrings.StringTable.GetString(800392)
        Me.lycItemSCustomize.Location = New System.Drawing.Point(0, 649)
        Me.lycItemSCustomize.MaxSize = New System.Drawing.Size(46, 35)
        Me.lycItemSCustomize.MinSize = New System.Drawing.Size(46, 35)
        Me.lycItemSCustomize.Name = ResourceStrings.StringTable.GetString(800434)
        Me.lycItemSCustomize.Size = New System.Drawing.Size(46, 36)
        Me.lycItemSCustomize.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemSCustomize.Text = ResourceStrings.StringTable.GetString(800472)
        Me.lycItemSCustomize.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemSCustomize.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemSCustomize.TextToControlDistance = 0
        Me.lycItemSCustomize.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(800510), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.ForeColor = System.Drawing.Color.Red
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseForeColor = True
        Me.LayoutControlGroup4.AppearanceItemCaption.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(800526), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = ResourceStrings.StringTable.GetString(800542)
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemQty, Me.lycChronosSearch, Me.EmptySpaceItem3, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.LycItemLookupUOm, Me.lycItemMultipleItems, Me.EmptySpaceItem5, Me.lycAddInfoButton, Me.lycItemLookupEdit, Me.lycBaseUOM})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = ResourceStrings.StringTable.GetString(800564)
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(399, 181)
        Me.LayoutControlGroup4.Text = ResourceStrings.StringTable.GetString(800604)
        '
        'lycItemQty
        '
        Me.lycItemQty.AppearanceItemCaption.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(800626), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lycItemQty.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.lycItemQty.AppearanceItemCaption.Options.UseFont = True
        Me.lycItemQty.AppearanceItemCaption.Options.UseForeColor = True
        Me.lycItemQty.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lycItemQty.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lycItemQty.Control = Me.TxtQty
        Me.lycItemQty.CustomizationFormText = ResourceStrings.StringTable.GetString(800642)
        Me.lycItemQty.Location = New System.Drawing.Point(0, 36)
        Me.lycItemQty.MaxSize = New System.Drawing.Size(207, 36)
        Me.lycItemQty.MinSize = New System.Drawing.Size(207, 36)
        Me.lycItemQty.Name = ResourceStrings.StringTable.GetString(800654)
        Me.lycItemQty.Size = New System.Drawing.Size(207, 36)
        Me.lycItemQty.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemQty.Text = ResourceStrings.StringTable.GetString(800678)
        Me.lycItemQty.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemQty.TextSize = New System.Drawing.Size(75, 18)
        '
        'lycChronosSearch
        '
        Me.lycChronosSearch.Control = Me.cmdsearch
        Me.lycChronosSearch.CustomizationFormText = ResourceStrings.StringTable.GetString(800690)
        Me.lycChronosSearch.Location = New System.Drawing.Point(206, 102)
        Me.lycChronosSearch.MinSize = New System.Drawing.Size(61, 36)
        Me.lycChronosSearch.Name = ResourceStrings.StringTable.GetString(800720)
        Me.lycChronosSearch.Size = New System.Drawing.Size(153, 36)
        Me.lycChronosSearch.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycChronosSearch.Text = ResourceStrings.StringTable.GetString(800756)
        Me.lycChronosSearch.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycChronosSearch.TextSize = New System.Drawing.Size(0, 0)
        Me.lycChronosSearch.TextToControlDistance = 0
        Me.lycChronosSearch.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = ResourceStrings.StringTable.GetString(800792)
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 138)
        Me.EmptySpaceItem3.Name = ResourceStrings.StringTable.GetString(800826)
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(389, 10)
        Me.EmptySpaceItem3.Text = ResourceStrings.StringTable.GetString(800860)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = ResourceStrings.StringTable.GetString(800894)
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(359, 102)
        Me.EmptySpaceItem7.Name = ResourceStrings.StringTable.GetString(800928)
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(30, 36)
        Me.EmptySpaceItem7.Text = ResourceStrings.StringTable.GetString(800962)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.CustomizationFormText = ResourceStrings.StringTable.GetString(800996)
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(340, 0)
        Me.EmptySpaceItem8.Name = ResourceStrings.StringTable.GetString(801030)
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(49, 36)
        Me.EmptySpaceItem8.Text = ResourceStrings.StringTable.GetString(801064)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'LycItemLookupUOm
        '
        Me.LycItemLookupUOm.AppearanceItemCaption.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(801098), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LycItemLookupUOm.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.LycItemLookupUOm.AppearanceItemCaption.Options.UseFont = True
        Me.LycItemLookupUOm.AppearanceItemCaption.Options.UseForeColor = True
        Me.LycItemLookupUOm.Control = Me.itemUOMLookup
        Me.LycItemLookupUOm.CustomizationFormText = ResourceStrings.StringTable.GetString(801114)
        Me.LycItemLookupUOm.Location = New System.Drawing.Point(207, 36)
        Me.LycItemLookupUOm.MaxSize = New System.Drawing.Size(182, 36)
        Me.LycItemLookupUOm.MinSize = New System.Drawing.Size(182, 36)
        Me.LycItemLookupUOm.Name = ResourceStrings.StringTable.GetString(801130)
        Me.LycItemLookupUOm.Size = New System.Drawing.Size(182, 36)
        Me.LycItemLookupUOm.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LycItemLookupUOm.Text = ResourceStrings.StringTable.GetString(801166)
        Me.LycItemLookupUOm.TextLocation = DevExpress.Utils.Locations.Left
        Me.LycItemLookupUOm.TextSize = New System.Drawing.Size(75, 18)
        '
        'lycItemMultipleItems
        '
        Me.lycItemMultipleItems.Control = Me.cmdMultipleItem
        Me.lycItemMultipleItems.CustomizationFormText = ResourceStrings.StringTable.GetString(801182)
        Me.lycItemMultipleItems.Location = New System.Drawing.Point(279, 0)
        Me.lycItemMultipleItems.Name = ResourceStrings.StringTable.GetString(801226)
        Me.lycItemMultipleItems.Size = New System.Drawing.Size(61, 36)
        Me.lycItemMultipleItems.Text = ResourceStrings.StringTable.GetString(801270)
        Me.lycItemMultipleItems.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemMultipleItems.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemMultipleItems.TextToControlDistance = 0
        Me.lycItemMultipleItems.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = ResourceStrings.StringTable.GetString(801314)
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 102)
        Me.EmptySpaceItem5.Name = ResourceStrings.StringTable.GetString(801348)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(86, 36)
        Me.EmptySpaceItem5.Text = ResourceStrings.StringTable.GetString(801382)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'lycAddInfoButton
        '
        Me.lycAddInfoButton.Control = Me.cmdAddInfo
        Me.lycAddInfoButton.CustomizationFormText = ResourceStrings.StringTable.GetString(801416)
        Me.lycAddInfoButton.Location = New System.Drawing.Point(86, 102)
        Me.lycAddInfoButton.MaxSize = New System.Drawing.Size(120, 36)
        Me.lycAddInfoButton.MinSize = New System.Drawing.Size(120, 36)
        Me.lycAddInfoButton.Name = ResourceStrings.StringTable.GetString(801456)
        Me.lycAddInfoButton.Size = New System.Drawing.Size(120, 36)
        Me.lycAddInfoButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycAddInfoButton.Text = ResourceStrings.StringTable.GetString(801492)
        Me.lycAddInfoButton.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycAddInfoButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lycAddInfoButton.TextToControlDistance = 0
        Me.lycAddInfoButton.TextVisible = False
        '
        'lycItemLookupEdit
        '
        Me.lycItemLookupEdit.AppearanceItemCaption.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(801528), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lycItemLookupEdit.AppearanceItemCaption.ForeColor = System.Drawing.Color.Red
        Me.lycItemLookupEdit.AppearanceItemCaption.Options.UseFont = True
        Me.lycItemLookupEdit.AppearanceItemCaption.Options.UseForeColor = True
        Me.lycItemLookupEdit.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lycItemLookupEdit.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lycItemLookupEdit.Control = Me.ItemLookupEdit
        Me.lycItemLookupEdit.CustomizationFormText = ResourceStrings.StringTable.GetString(801544)
        Me.lycItemLookupEdit.Location = New System.Drawing.Point(0, 0)
        Me.lycItemLookupEdit.Name = ResourceStrings.StringTable.GetString(801568)
        Me.lycItemLookupEdit.Size = New System.Drawing.Size(279, 36)
        Me.lycItemLookupEdit.Text = ResourceStrings.StringTable.GetString(801606)
        Me.lycItemLookupEdit.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemLookupEdit.TextSize = New System.Drawing.Size(75, 18)
        '
        'lycBaseUOM
        '
        Me.lycBaseUOM.AppearanceItemCaption.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(801630), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lycBaseUOM.AppearanceItemCaption.Options.UseFont = True
        Me.lycBaseUOM.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lycBaseUOM.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lycBaseUOM.Control = Me.txtBasedUOM
        Me.lycBaseUOM.CustomizationFormText = ResourceStrings.StringTable.GetString(801646)
        Me.lycBaseUOM.Location = New System.Drawing.Point(0, 72)
        Me.lycBaseUOM.Name = ResourceStrings.StringTable.GetString(801666)
        Me.lycBaseUOM.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.lycBaseUOM.Size = New System.Drawing.Size(389, 30)
        Me.lycBaseUOM.Text = ResourceStrings.StringTable.GetString(801690)
        Me.lycBaseUOM.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycBaseUOM.TextSize = New System.Drawing.Size(75, 18)
        '
        'LayoutControlGroupFloorMap
        '
        Me.LayoutControlGroupFloorMap.AppearanceGroup.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(801712), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroupFloorMap.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroupFloorMap.CustomizationFormText = ResourceStrings.StringTable.GetString(801728)
        Me.LayoutControlGroupFloorMap.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItemNewLocationMap})
        Me.LayoutControlGroupFloorMap.Location = New System.Drawing.Point(0, 181)
        Me.LayoutControlGroupFloorMap.Name = ResourceStrings.StringTable.GetString(801750)
        Me.LayoutControlGroupFloorMap.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroupFloorMap.Size = New System.Drawing.Size(1087, 468)
        Me.LayoutControlGroupFloorMap.Text = ResourceStrings.StringTable.GetString(801806)
        '
        'LayoutControlItemNewLocationMap
        '
        Me.LayoutControlItemNewLocationMap.Control = Me.XtraScrollableControl1
        Me.LayoutControlItemNewLocationMap.CustomizationFormText = ResourceStrings.StringTable.GetString(801828)
        Me.LayoutControlItemNewLocationMap.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItemNewLocationMap.Name = ResourceStrings.StringTable.GetString(801864)
        Me.LayoutControlItemNewLocationMap.Size = New System.Drawing.Size(1077, 435)
        Me.LayoutControlItemNewLocationMap.Text = ResourceStrings.StringTable.GetString(801930)
        Me.LayoutControlItemNewLocationMap.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItemNewLocationMap.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItemNewLocationMap.TextToControlDistance = 0
        Me.LayoutControlItemNewLocationMap.TextVisible = False
        '
        'lycItemSelectLocButton
        '
        Me.lycItemSelectLocButton.Control = Me.cmdSelectLoc
        Me.lycItemSelectLocButton.CustomizationFormText = ResourceStrings.StringTable.GetString(801966)
        Me.lycItemSelectLocButton.Location = New System.Drawing.Point(438, 649)
        Me.lycItemSelectLocButton.MaxSize = New System.Drawing.Size(125, 0)
        Me.lycItemSelectLocButton.MinSize = New System.Drawing.Size(125, 36)
        Me.lycItemSelectLocButton.Name = ResourceStrings.StringTable.GetString(802002)
        Me.lycItemSelectLocButton.Size = New System.Drawing.Size(125, 36)
        Me.lycItemSelectLocButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemSelectLocButton.Text = ResourceStrings.StringTable.GetString(802050)
        Me.lycItemSelectLocButton.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemSelectLocButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemSelectLocButton.TextToControlDistance = 0
        Me.lycItemSelectLocButton.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(802098), 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = ResourceStrings.StringTable.GetString(802114)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycItemGridLooKup})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(399, 0)
        Me.LayoutControlGroup2.Name = ResourceStrings.StringTable.GetString(802148)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(688, 181)
        Me.LayoutControlGroup2.Text = ResourceStrings.StringTable.GetString(802202)
        '
        'lycItemGridLooKup
        '
        Me.lycItemGridLooKup.Control = Me.GridCtrlLocationResult
        Me.lycItemGridLooKup.CustomizationFormText = ResourceStrings.StringTable.GetString(802236)
        Me.lycItemGridLooKup.Location = New System.Drawing.Point(0, 0)
        Me.lycItemGridLooKup.MaxSize = New System.Drawing.Size(0, 105)
        Me.lycItemGridLooKup.MinSize = New System.Drawing.Size(111, 105)
        Me.lycItemGridLooKup.Name = ResourceStrings.StringTable.GetString(802276)
        Me.lycItemGridLooKup.Size = New System.Drawing.Size(678, 148)
        Me.lycItemGridLooKup.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemGridLooKup.Text = ResourceStrings.StringTable.GetString(802314)
        Me.lycItemGridLooKup.TextLocation = DevExpress.Utils.Locations.Right
        Me.lycItemGridLooKup.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemGridLooKup.TextToControlDistance = 0
        Me.lycItemGridLooKup.TextVisible = False
        '
        'lycItemReprintButton
        '
        Me.lycItemReprintButton.Control = Me.cmdReprint
        Me.lycItemReprintButton.CustomizationFormText = ResourceStrings.StringTable.GetString(802354)
        Me.lycItemReprintButton.Location = New System.Drawing.Point(663, 649)
        Me.lycItemReprintButton.MaxSize = New System.Drawing.Size(100, 35)
        Me.lycItemReprintButton.MinSize = New System.Drawing.Size(100, 35)
        Me.lycItemReprintButton.Name = ResourceStrings.StringTable.GetString(802386)
        Me.lycItemReprintButton.Size = New System.Drawing.Size(100, 36)
        Me.lycItemReprintButton.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycItemReprintButton.Text = ResourceStrings.StringTable.GetString(802430)
        Me.lycItemReprintButton.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycItemReprintButton.TextSize = New System.Drawing.Size(0, 0)
        Me.lycItemReprintButton.TextToControlDistance = 0
        Me.lycItemReprintButton.TextVisible = False
        '
        'lycAddItems
        '
        Me.lycAddItems.Control = Me.cmdAddItems
        Me.lycAddItems.CustomizationFormText = ResourceStrings.StringTable.GetString(802474)
        Me.lycAddItems.Location = New System.Drawing.Point(763, 649)
        Me.lycAddItems.MinSize = New System.Drawing.Size(47, 27)
        Me.lycAddItems.Name = ResourceStrings.StringTable.GetString(802500)
        Me.lycAddItems.Size = New System.Drawing.Size(124, 36)
        Me.lycAddItems.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lycAddItems.Text = ResourceStrings.StringTable.GetString(802526)
        Me.lycAddItems.TextLocation = DevExpress.Utils.Locations.Top
        Me.lycAddItems.TextSize = New System.Drawing.Size(0, 0)
        Me.lycAddItems.TextToControlDistance = 0
        Me.lycAddItems.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = ResourceStrings.StringTable.GetString(802552)
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(248, 0)
        Me.EmptySpaceItem4.Name = ResourceStrings.StringTable.GetString(802586)
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(10, 36)
        Me.EmptySpaceItem4.Text = ResourceStrings.StringTable.GetString(802620)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(802654)
        '
        'Appearance
        '
        Me.Appearance.Font = New System.Drawing.Font(ResourceStrings.StringTable.GetString(802680), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        '
        'XtraFrmStorage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1099, 697)
        Me.Controls.Add(Me.LayoutControlINCustom)
        Me.LookAndFeel.SkinName = ResourceStrings.StringTable.GetString(802696)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = ResourceStrings.StringTable.GetString(802722)
        Me.Text = ResourceStrings.StringTable.GetString(802754)
        CType(Me.LayoutControlINCustom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlINCustom.ResumeLayout(False)
        CType(Me.txtBasedUOM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraScrollableControl1.ResumeLayout(False)
        CType(Me.PicItem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemLookupEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridCtrlLocationResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewLocationResult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.itemUOMLookup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtQty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoResult.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LcItemPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemCloseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemAgainButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemConfirmButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemSCustomize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycChronosSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LycItemLookupUOm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemMultipleItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycAddInfoButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemLookupEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycBaseUOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupFloorMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemNewLocationMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemSelectLocButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemGridLooKup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycItemReprintButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycAddItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

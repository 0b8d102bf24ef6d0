Partial Class XtraFrmCurrency
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmCurrency))
        Me.LayoutControlCurrency = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdAddNew = New DevExpress.XtraEditors.SimpleButton()
        Me.txtdesc = New DevExpress.XtraEditors.TextEdit()
        Me.txtCode = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col8 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col14 = New DevExpress.XtraEditors.SpinEdit()
        Me.detailGrid = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCurrencyConvert = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colFromCurr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colToCurr = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepLkCurrency = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.RepositoryItemGridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colRatio = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colFromDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.coltoDate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reserve_col13 = New DevExpress.XtraEditors.SpinEdit()
        Me.reserve_col12 = New DevExpress.XtraEditors.DateEdit()
        Me.reserve_col11 = New DevExpress.XtraEditors.DateEdit()
        Me.reserve_col10 = New DevExpress.XtraEditors.CheckEdit()
        Me.reserve_col9 = New DevExpress.XtraEditors.CheckEdit()
        Me.reserve_col15 = New DevExpress.XtraEditors.MemoEdit()
        Me.reserve_col7 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col6 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col5 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col4 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col3 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col2 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col1 = New DevExpress.XtraEditors.TextEdit()
        Me.sbCustomization = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lyccmdSave = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lycCurrencyCode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.lycCurrDesc = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycAddNew = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.cmdDelete = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.LayoutControlCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlCurrency.SuspendLayout()
        CType(Me.txtdesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.detailGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCurrencyConvert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepLkCurrency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col11.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col15.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lyccmdSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycCurrencyCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycCurrDesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycAddNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControlCurrency
        '
        Me.LayoutControlCurrency.Controls.Add(Me.cmdDelete)
        Me.LayoutControlCurrency.Controls.Add(Me.cmdAddNew)
        Me.LayoutControlCurrency.Controls.Add(Me.txtdesc)
        Me.LayoutControlCurrency.Controls.Add(Me.txtCode)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col8)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col14)
        Me.LayoutControlCurrency.Controls.Add(Me.detailGrid)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col13)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col12)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col11)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col10)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col9)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col15)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col7)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col6)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col5)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col4)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col3)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col2)
        Me.LayoutControlCurrency.Controls.Add(Me.reserve_col1)
        Me.LayoutControlCurrency.Controls.Add(Me.sbCustomization)
        Me.LayoutControlCurrency.Controls.Add(Me.cmdClose)
        Me.LayoutControlCurrency.Controls.Add(Me.cmdSave)
        Me.LayoutControlCurrency.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlCurrency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlCurrency.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem15, Me.LayoutControlItem14, Me.LayoutControlItem17, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem12})
        Me.LayoutControlCurrency.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlCurrency.LookAndFeel.SkinName = "Blue"
        Me.LayoutControlCurrency.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlCurrency.Name = "LayoutControlCurrency"
        Me.LayoutControlCurrency.Root = Me.LayoutControlGroup1
        Me.LayoutControlCurrency.Size = New System.Drawing.Size(804, 553)
        Me.LayoutControlCurrency.TabIndex = 3
        Me.LayoutControlCurrency.Text = "LayoutControl1"
        '
        'cmdAddNew
        '
        Me.cmdAddNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddNew.Location = New System.Drawing.Point(48, 522)
        Me.cmdAddNew.Name = "cmdAddNew"
        Me.cmdAddNew.Size = New System.Drawing.Size(90, 22)
        Me.cmdAddNew.StyleController = Me.LayoutControlCurrency
        Me.cmdAddNew.TabIndex = 29
        Me.cmdAddNew.Text = "New"
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(120, 60)
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(277, 20)
        Me.txtdesc.StyleController = Me.LayoutControlCurrency
        Me.txtdesc.TabIndex = 28
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(120, 29)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(277, 20)
        Me.txtCode.StyleController = Me.LayoutControlCurrency
        Me.txtCode.TabIndex = 27
        '
        'reserve_col8
        '
        Me.reserve_col8.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col8.Name = "reserve_col8"
        Me.reserve_col8.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col8.StyleController = Me.LayoutControlCurrency
        Me.reserve_col8.TabIndex = 26
        '
        'reserve_col14
        '
        Me.reserve_col14.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.reserve_col14.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col14.Name = "reserve_col14"
        Me.reserve_col14.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col14.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col14.StyleController = Me.LayoutControlCurrency
        Me.reserve_col14.TabIndex = 25
        '
        'detailGrid
        '
        '
        '
        '
        Me.detailGrid.EmbeddedNavigator.Name = ""
        Me.detailGrid.Location = New System.Drawing.Point(8, 112)
        Me.detailGrid.MainView = Me.GridViewCurrencyConvert
        Me.detailGrid.Name = "detailGrid"
        Me.detailGrid.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepLkCurrency})
        Me.detailGrid.ShowOnlyPredefinedDetails = True
        Me.detailGrid.Size = New System.Drawing.Size(789, 399)
        Me.detailGrid.TabIndex = 4
        Me.detailGrid.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCurrencyConvert})
        '
        'GridViewCurrencyConvert
        '
        Me.GridViewCurrencyConvert.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colFromCurr, Me.colToCurr, Me.colRatio, Me.colFromDate, Me.coltoDate})
        Me.GridViewCurrencyConvert.CustomizationFormBounds = New System.Drawing.Rectangle(816, 428, 208, 189)
        Me.GridViewCurrencyConvert.GridControl = Me.detailGrid
        Me.GridViewCurrencyConvert.Name = "GridViewCurrencyConvert"
        Me.GridViewCurrencyConvert.OptionsView.ShowGroupPanel = False
        '
        'colFromCurr
        '
        Me.colFromCurr.Caption = "From Curr."
        Me.colFromCurr.FieldName = "Cy_Code"
        Me.colFromCurr.Name = "colFromCurr"
        Me.colFromCurr.Visible = True
        Me.colFromCurr.VisibleIndex = 0
        '
        'colToCurr
        '
        Me.colToCurr.Caption = "To Curr."
        Me.colToCurr.ColumnEdit = Me.RepLkCurrency
        Me.colToCurr.FieldName = "Cy_Code_Convert"
        Me.colToCurr.Name = "colToCurr"
        Me.colToCurr.Visible = True
        Me.colToCurr.VisibleIndex = 1
        '
        'RepLkCurrency
        '
        Me.RepLkCurrency.AutoHeight = False
        Me.RepLkCurrency.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepLkCurrency.Name = "RepLkCurrency"
        Me.RepLkCurrency.NullText = ""
        Me.RepLkCurrency.View = Me.RepositoryItemGridLookUpEdit1View
        '
        'RepositoryItemGridLookUpEdit1View
        '
        Me.RepositoryItemGridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.RepositoryItemGridLookUpEdit1View.Name = "RepositoryItemGridLookUpEdit1View"
        Me.RepositoryItemGridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.RepositoryItemGridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'colRatio
        '
        Me.colRatio.Caption = "Ratio"
        Me.colRatio.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.colRatio.FieldName = "Exch_Ratio"
        Me.colRatio.Name = "colRatio"
        Me.colRatio.Visible = True
        Me.colRatio.VisibleIndex = 2
        '
        'colFromDate
        '
        Me.colFromDate.Caption = "As From Date"
        Me.colFromDate.DisplayFormat.FormatString = "d"
        Me.colFromDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.colFromDate.FieldName = "As_From_Date"
        Me.colFromDate.Name = "colFromDate"
        Me.colFromDate.Visible = True
        Me.colFromDate.VisibleIndex = 3
        '
        'coltoDate
        '
        Me.coltoDate.Caption = "As To Date"
        Me.coltoDate.DisplayFormat.FormatString = "d"
        Me.coltoDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.coltoDate.FieldName = "As_To_Date"
        Me.coltoDate.Name = "coltoDate"
        Me.coltoDate.Visible = True
        Me.coltoDate.VisibleIndex = 4
        '
        'reserve_col13
        '
        Me.reserve_col13.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.reserve_col13.Location = New System.Drawing.Point(101, 170)
        Me.reserve_col13.Name = "reserve_col13"
        Me.reserve_col13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col13.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col13.StyleController = Me.LayoutControlCurrency
        Me.reserve_col13.TabIndex = 24
        '
        'reserve_col12
        '
        Me.reserve_col12.EditValue = Nothing
        Me.reserve_col12.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col12.Name = "reserve_col12"
        Me.reserve_col12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.reserve_col12.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col12.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col12.StyleController = Me.LayoutControlCurrency
        Me.reserve_col12.TabIndex = 23
        '
        'reserve_col11
        '
        Me.reserve_col11.EditValue = Nothing
        Me.reserve_col11.Location = New System.Drawing.Point(101, 168)
        Me.reserve_col11.Name = "reserve_col11"
        Me.reserve_col11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.reserve_col11.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col11.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col11.StyleController = Me.LayoutControlCurrency
        Me.reserve_col11.TabIndex = 22
        '
        'reserve_col10
        '
        Me.reserve_col10.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col10.Name = "reserve_col10"
        Me.reserve_col10.Properties.Caption = "Edit-able"
        Me.reserve_col10.Size = New System.Drawing.Size(696, 18)
        Me.reserve_col10.StyleController = Me.LayoutControlCurrency
        Me.reserve_col10.TabIndex = 21
        '
        'reserve_col9
        '
        Me.reserve_col9.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col9.Name = "reserve_col9"
        Me.reserve_col9.Properties.Caption = "Edit-able"
        Me.reserve_col9.Size = New System.Drawing.Size(696, 18)
        Me.reserve_col9.StyleController = Me.LayoutControlCurrency
        Me.reserve_col9.TabIndex = 20
        '
        'reserve_col15
        '
        Me.reserve_col15.Location = New System.Drawing.Point(120, 460)
        Me.reserve_col15.Name = "reserve_col15"
        Me.reserve_col15.Size = New System.Drawing.Size(281, 20)
        Me.reserve_col15.StyleController = Me.LayoutControlCurrency
        Me.reserve_col15.TabIndex = 19
        '
        'reserve_col7
        '
        Me.reserve_col7.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col7.Name = "reserve_col7"
        Me.reserve_col7.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col7.StyleController = Me.LayoutControlCurrency
        Me.reserve_col7.TabIndex = 17
        '
        'reserve_col6
        '
        Me.reserve_col6.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col6.Name = "reserve_col6"
        Me.reserve_col6.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col6.StyleController = Me.LayoutControlCurrency
        Me.reserve_col6.TabIndex = 16
        '
        'reserve_col5
        '
        Me.reserve_col5.Location = New System.Drawing.Point(101, 170)
        Me.reserve_col5.Name = "reserve_col5"
        Me.reserve_col5.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col5.StyleController = Me.LayoutControlCurrency
        Me.reserve_col5.TabIndex = 15
        '
        'reserve_col4
        '
        Me.reserve_col4.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col4.Name = "reserve_col4"
        Me.reserve_col4.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col4.StyleController = Me.LayoutControlCurrency
        Me.reserve_col4.TabIndex = 14
        '
        'reserve_col3
        '
        Me.reserve_col3.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col3.Name = "reserve_col3"
        Me.reserve_col3.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col3.StyleController = Me.LayoutControlCurrency
        Me.reserve_col3.TabIndex = 13
        '
        'reserve_col2
        '
        Me.reserve_col2.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col2.Name = "reserve_col2"
        Me.reserve_col2.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col2.StyleController = Me.LayoutControlCurrency
        Me.reserve_col2.TabIndex = 12
        '
        'reserve_col1
        '
        Me.reserve_col1.Location = New System.Drawing.Point(101, 139)
        Me.reserve_col1.Name = "reserve_col1"
        Me.reserve_col1.Size = New System.Drawing.Size(264, 20)
        Me.reserve_col1.StyleController = Me.LayoutControlCurrency
        Me.reserve_col1.TabIndex = 11
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(8, 522)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(29, 24)
        Me.sbCustomization.StyleController = Me.LayoutControlCurrency
        Me.sbCustomization.TabIndex = 10
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Customization Form"
        Me.sbCustomization.ToolTipTitle = "Tips"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(708, 522)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.StyleController = Me.LayoutControlCurrency
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Close"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(608, 522)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.StyleController = Me.LayoutControlCurrency
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem2.Control = Me.reserve_col1
        Me.LayoutControlItem2.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem2.Text = "<INIT ME>"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem5.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem5.Control = Me.reserve_col2
        Me.LayoutControlItem5.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem5.Text = "<INIT ME>"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem6.Control = Me.reserve_col3
        Me.LayoutControlItem6.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem6.Text = "<INIT ME>"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem8.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem8.Control = Me.reserve_col5
        Me.LayoutControlItem8.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 162)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem8.Text = "<INIT ME>"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem7.Control = Me.reserve_col4
        Me.LayoutControlItem7.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem7.Text = "<INIT ME>"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem9.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem9.Control = Me.reserve_col6
        Me.LayoutControlItem9.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem9.Text = "<INIT ME>"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem10.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem10.Control = Me.reserve_col7
        Me.LayoutControlItem10.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem10.Text = "<INIT ME>"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem11.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem11.Control = Me.reserve_col8
        Me.LayoutControlItem11.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(368, 31)
        Me.LayoutControlItem11.Text = "<INIT ME>"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem13.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem13.Control = Me.reserve_col9
        Me.LayoutControlItem13.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(800, 29)
        Me.LayoutControlItem13.Text = "<INIT ME>"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem15.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem15.Control = Me.reserve_col11
        Me.LayoutControlItem15.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 160)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem15.Text = "<INIT ME>"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem14.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem14.Control = Me.reserve_col10
        Me.LayoutControlItem14.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(800, 29)
        Me.LayoutControlItem14.Text = "<INIT ME>"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem17.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem17.Control = Me.reserve_col13
        Me.LayoutControlItem17.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 162)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem17.Text = "<INIT ME>"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem16.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem16.Control = Me.reserve_col12
        Me.LayoutControlItem16.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem16.Text = "<INIT ME>"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem18.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem18.Control = Me.reserve_col14
        Me.LayoutControlItem18.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem18.Text = "<INIT ME>"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem12.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem12.Control = Me.reserve_col15
        Me.LayoutControlItem12.CustomizationFormText = "<INIT ME>"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(67, 452)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(337, 31)
        Me.LayoutControlItem12.Text = "<INIT ME>"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(90, 20)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.lyccmdSave, Me.LayoutControlItem4, Me.LayoutControlItem1, Me.LayoutControlGroup2, Me.lycAddNew, Me.LayoutControlGroup3, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(804, 553)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(249, 514)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(351, 35)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'lyccmdSave
        '
        Me.lyccmdSave.Control = Me.cmdSave
        Me.lyccmdSave.CustomizationFormText = "LayoutControlItem6"
        Me.lyccmdSave.Location = New System.Drawing.Point(600, 514)
        Me.lyccmdSave.MaxSize = New System.Drawing.Size(100, 35)
        Me.lyccmdSave.MinSize = New System.Drawing.Size(100, 35)
        Me.lyccmdSave.Name = "lyccmdSave"
        Me.lyccmdSave.Size = New System.Drawing.Size(100, 35)
        Me.lyccmdSave.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lyccmdSave.Text = "lyccmdSave"
        Me.lyccmdSave.TextLocation = DevExpress.Utils.Locations.Left
        Me.lyccmdSave.TextSize = New System.Drawing.Size(0, 0)
        Me.lyccmdSave.TextToControlDistance = 0
        Me.lyccmdSave.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdClose
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(700, 514)
        Me.LayoutControlItem4.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.sbCustomization
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 514)
        Me.LayoutControlItem1.MaxSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(40, 35)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lycCurrencyCode, Me.EmptySpaceItem1, Me.lycCurrDesc})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(800, 86)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        '
        'lycCurrencyCode
        '
        Me.lycCurrencyCode.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lycCurrencyCode.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lycCurrencyCode.Control = Me.txtCode
        Me.lycCurrencyCode.CustomizationFormText = "Currency Code"
        Me.lycCurrencyCode.Location = New System.Drawing.Point(0, 0)
        Me.lycCurrencyCode.Name = "lycCurrencyCode"
        Me.lycCurrencyCode.Size = New System.Drawing.Size(397, 31)
        Me.lycCurrencyCode.Text = "Currency Code"
        Me.lycCurrencyCode.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycCurrencyCode.TextSize = New System.Drawing.Size(104, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(397, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(397, 62)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lycCurrDesc
        '
        Me.lycCurrDesc.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lycCurrDesc.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lycCurrDesc.Control = Me.txtdesc
        Me.lycCurrDesc.CustomizationFormText = "Currency Desc."
        Me.lycCurrDesc.Location = New System.Drawing.Point(0, 31)
        Me.lycCurrDesc.Name = "lycCurrDesc"
        Me.lycCurrDesc.Size = New System.Drawing.Size(397, 31)
        Me.lycCurrDesc.Text = "Currency Desc."
        Me.lycCurrDesc.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycCurrDesc.TextSize = New System.Drawing.Size(104, 20)
        '
        'lycAddNew
        '
        Me.lycAddNew.Control = Me.cmdAddNew
        Me.lycAddNew.CustomizationFormText = "lycAddNew"
        Me.lycAddNew.Location = New System.Drawing.Point(40, 514)
        Me.lycAddNew.Name = "lycAddNew"
        Me.lycAddNew.Size = New System.Drawing.Size(101, 35)
        Me.lycAddNew.Text = "lycAddNew"
        Me.lycAddNew.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycAddNew.TextSize = New System.Drawing.Size(0, 0)
        Me.lycAddNew.TextToControlDistance = 0
        Me.lycAddNew.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 86)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(800, 428)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.detailGrid
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem20.Size = New System.Drawing.Size(794, 404)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.Location = New System.Drawing.Point(149, 522)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(97, 22)
        Me.cmdDelete.StyleController = Me.LayoutControlCurrency
        Me.cmdDelete.TabIndex = 30
        Me.cmdDelete.Text = "Delete"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdDelete
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(141, 514)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(108, 35)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'XtraFrmCurrency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 553)
        Me.Controls.Add(Me.LayoutControlCurrency)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmCurrency"
        Me.Text = "Currency Setting [by Chronos]"
        CType(Me.LayoutControlCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlCurrency.ResumeLayout(False)
        CType(Me.txtdesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.detailGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCurrencyConvert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepLkCurrency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemGridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col12.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col11.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col11.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col15.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lyccmdSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycCurrencyCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycCurrDesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycAddNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

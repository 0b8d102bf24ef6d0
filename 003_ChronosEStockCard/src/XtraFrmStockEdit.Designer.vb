Partial Class XtraFrmStockEdit
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmStockEdit))
        Me.lyRmk = New DevExpress.XtraLayout.LayoutControlItem
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarAndDockingController1 = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.dpFilter = New DevExpress.XtraBars.Docking.DockPanel
        Me.DockPanel2_Container = New DevExpress.XtraBars.Docking.ControlContainer
        Me.lycFilter = New DevExpress.XtraLayout.LayoutControl
        Me.dtTo = New DevExpress.XtraEditors.DateEdit
        Me.dtFrom = New DevExpress.XtraEditors.DateEdit
        Me.cmdAdvanceSearch = New DevExpress.XtraEditors.SimpleButton
        Me.gcSETxn = New DevExpress.XtraGrid.GridControl
        Me.gvSETxn = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cboSerialNO = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdSerialNO = New DevExpress.XtraEditors.SimpleButton
        Me.cboLctCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cboRTxnNO = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdRFilter = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLocation = New DevExpress.XtraEditors.SimpleButton
        Me.cboItemCode = New DevExpress.XtraEditors.GridLookUpEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdFind = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.Filter = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem10 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdVoid = New DevExpress.XtraEditors.SimpleButton
        Me.txtTxnNO = New DevExpress.XtraEditors.TextEdit
        Me.txtStatus = New DevExpress.XtraEditors.TextEdit
        Me.cmdShowCustForm = New DevExpress.XtraEditors.SimpleButton
        Me.cmdConfirm = New DevExpress.XtraEditors.SimpleButton
        Me.MemoEdit1 = New DevExpress.XtraEditors.MemoEdit
        Me.cmdPrintList = New DevExpress.XtraEditors.SimpleButton
        Me.txtRemark = New DevExpress.XtraEditors.MemoEdit
        Me.DateEdit2 = New DevExpress.XtraEditors.DateEdit
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.SpinEdit4 = New DevExpress.XtraEditors.SpinEdit
        Me.SpinEdit3 = New DevExpress.XtraEditors.SpinEdit
        Me.SpinEdit2 = New DevExpress.XtraEditors.SpinEdit
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.SpinEdit1 = New DevExpress.XtraEditors.SpinEdit
        Me.TextEdit8 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit7 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit6 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit5 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit
        Me.gdStockEdit = New DevExpress.XtraGrid.GridControl
        Me.gvStockEdit = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.RepTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.gvDetails = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.Detail = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lyRmk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dpFilter.SuspendLayout()
        Me.DockPanel2_Container.SuspendLayout()
        CType(Me.lycFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycFilter.SuspendLayout()
        CType(Me.dtTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSETxn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSETxn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSerialNO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLctCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRTxnNO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboItemCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Filter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lycMain.SuspendLayout()
        CType(Me.txtTxnNO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit2.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SpinEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gdStockEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvStockEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTextEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lyRmk
        '
        Me.lyRmk.CustomizationFormText = "Remark"
        Me.lyRmk.Location = New System.Drawing.Point(0, 212)
        Me.lyRmk.Name = "lyRmk"
        Me.lyRmk.Size = New System.Drawing.Size(347, 374)
        Me.lyRmk.Text = "Remark"
        Me.lyRmk.TextLocation = DevExpress.Utils.Locations.Right
        Me.lyRmk.TextSize = New System.Drawing.Size(40, 20)
        '
        'DockManager1
        '
        Me.DockManager1.Controller = Me.BarAndDockingController1
        Me.DockManager1.Form = Me
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.dpFilter})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.StatusBar", "System.Windows.Forms.MenuStrip"})
        '
        'dpFilter
        '
        Me.dpFilter.Controls.Add(Me.DockPanel2_Container)
        Me.dpFilter.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.dpFilter.ID = New System.Guid("b1c6add1-02cd-4e43-8a1a-8112b317ca05")
        Me.dpFilter.Location = New System.Drawing.Point(0, 0)
        Me.dpFilter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dpFilter.Name = "dpFilter"
        Me.dpFilter.Options.ShowCloseButton = False
        Me.dpFilter.Size = New System.Drawing.Size(269, 667)
        Me.dpFilter.Text = "Filter"
        '
        'DockPanel2_Container
        '
        Me.DockPanel2_Container.Controls.Add(Me.lycFilter)
        Me.DockPanel2_Container.Location = New System.Drawing.Point(2, 24)
        Me.DockPanel2_Container.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DockPanel2_Container.Name = "DockPanel2_Container"
        Me.DockPanel2_Container.Size = New System.Drawing.Size(265, 641)
        Me.DockPanel2_Container.TabIndex = 0
        '
        'lycFilter
        '
        Me.lycFilter.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycFilter.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycFilter.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycFilter.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycFilter.Controls.Add(Me.dtTo)
        Me.lycFilter.Controls.Add(Me.dtFrom)
        Me.lycFilter.Controls.Add(Me.cmdAdvanceSearch)
        Me.lycFilter.Controls.Add(Me.gcSETxn)
        Me.lycFilter.Controls.Add(Me.cboSerialNO)
        Me.lycFilter.Controls.Add(Me.cmdSerialNO)
        Me.lycFilter.Controls.Add(Me.cboLctCode)
        Me.lycFilter.Controls.Add(Me.cboRTxnNO)
        Me.lycFilter.Controls.Add(Me.cmdRFilter)
        Me.lycFilter.Controls.Add(Me.cmdLocation)
        Me.lycFilter.Controls.Add(Me.cboItemCode)
        Me.lycFilter.Controls.Add(Me.cmdFind)
        Me.lycFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycFilter.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.lycFilter.Location = New System.Drawing.Point(0, 0)
        Me.lycFilter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lycFilter.Name = "lycFilter"
        Me.lycFilter.Root = Me.Filter
        Me.lycFilter.Size = New System.Drawing.Size(265, 641)
        Me.lycFilter.TabIndex = 78
        Me.lycFilter.Text = "LayoutControl2"
        '
        'dtTo
        '
        Me.dtTo.EditValue = Nothing
        Me.dtTo.Location = New System.Drawing.Point(56, 111)
        Me.dtTo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtTo.Size = New System.Drawing.Size(205, 20)
        Me.dtTo.StyleController = Me.lycFilter
        Me.dtTo.TabIndex = 174
        '
        'dtFrom
        '
        Me.dtFrom.EditValue = Nothing
        Me.dtFrom.Location = New System.Drawing.Point(56, 86)
        Me.dtFrom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtFrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtFrom.Size = New System.Drawing.Size(205, 20)
        Me.dtFrom.StyleController = Me.lycFilter
        Me.dtFrom.TabIndex = 173
        '
        'cmdAdvanceSearch
        '
        Me.cmdAdvanceSearch.Location = New System.Drawing.Point(5, 136)
        Me.cmdAdvanceSearch.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdAdvanceSearch.Name = "cmdAdvanceSearch"
        Me.cmdAdvanceSearch.Size = New System.Drawing.Size(157, 22)
        Me.cmdAdvanceSearch.StyleController = Me.lycFilter
        Me.cmdAdvanceSearch.TabIndex = 172
        Me.cmdAdvanceSearch.Text = "Advance &Search"
        '
        'gcSETxn
        '
        Me.gcSETxn.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcSETxn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcSETxn.Location = New System.Drawing.Point(5, 163)
        Me.gcSETxn.MainView = Me.gvSETxn
        Me.gcSETxn.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gcSETxn.Name = "gcSETxn"
        Me.gcSETxn.Size = New System.Drawing.Size(256, 474)
        Me.gcSETxn.TabIndex = 171
        Me.gcSETxn.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvSETxn})
        '
        'gvSETxn
        '
        Me.gvSETxn.GridControl = Me.gcSETxn
        Me.gvSETxn.Name = "gvSETxn"
        Me.gvSETxn.OptionsView.ShowGroupPanel = False
        Me.gvSETxn.OptionsView.ShowIndicator = False
        '
        'cboSerialNO
        '
        Me.cboSerialNO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSerialNO.EditValue = "ALL"
        Me.cboSerialNO.EnterMoveNextControl = True
        Me.cboSerialNO.Location = New System.Drawing.Point(56, 59)
        Me.cboSerialNO.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboSerialNO.Name = "cboSerialNO"
        Me.cboSerialNO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSerialNO.Properties.ImmediatePopup = True
        Me.cboSerialNO.Properties.NullText = ""
        Me.cboSerialNO.Properties.PopupFormMinSize = New System.Drawing.Size(580, 0)
        Me.cboSerialNO.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboSerialNO.Properties.ValidateOnEnterKey = True
        Me.cboSerialNO.Properties.View = Me.GridView1
        Me.cboSerialNO.Size = New System.Drawing.Size(144, 20)
        Me.cboSerialNO.StyleController = Me.lycFilter
        ToolTipTitleItem1.Text = "Serial No."
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Press F2 to Define a Serial No."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.cboSerialNO.SuperTip = SuperToolTip1
        Me.cboSerialNO.TabIndex = 50
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'cmdSerialNO
        '
        Me.cmdSerialNO.Location = New System.Drawing.Point(205, 59)
        Me.cmdSerialNO.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdSerialNO.Name = "cmdSerialNO"
        Me.cmdSerialNO.Size = New System.Drawing.Size(56, 22)
        Me.cmdSerialNO.StyleController = Me.lycFilter
        ToolTipTitleItem2.Text = "Serial No."
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Press F2 to Define a Serial No."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.cmdSerialNO.SuperTip = SuperToolTip2
        Me.cmdSerialNO.TabIndex = 51
        Me.cmdSerialNO.Text = "F2"
        '
        'cboLctCode
        '
        Me.cboLctCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLctCode.EditValue = "ALL"
        Me.cboLctCode.EnterMoveNextControl = True
        Me.cboLctCode.Location = New System.Drawing.Point(56, 5)
        Me.cboLctCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboLctCode.Name = "cboLctCode"
        Me.cboLctCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLctCode.Properties.ImmediatePopup = True
        Me.cboLctCode.Properties.NullText = ""
        Me.cboLctCode.Properties.PopupFormMinSize = New System.Drawing.Size(580, 0)
        Me.cboLctCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboLctCode.Properties.ValidateOnEnterKey = True
        Me.cboLctCode.Properties.View = Me.GridView4
        Me.cboLctCode.Size = New System.Drawing.Size(144, 20)
        Me.cboLctCode.StyleController = Me.lycFilter
        ToolTipTitleItem3.Text = "Location"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Press F2 to Define a location"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.cboLctCode.SuperTip = SuperToolTip3
        Me.cboLctCode.TabIndex = 4
        '
        'GridView4
        '
        Me.GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView4.Name = "GridView4"
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView4.OptionsView.ShowGroupPanel = False
        '
        'cboRTxnNO
        '
        Me.cboRTxnNO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRTxnNO.EditValue = ""
        Me.cboRTxnNO.Location = New System.Drawing.Point(79, 9)
        Me.cboRTxnNO.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboRTxnNO.Name = "cboRTxnNO"
        Me.cboRTxnNO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRTxnNO.Properties.ImmediatePopup = True
        Me.cboRTxnNO.Properties.NullText = ""
        Me.cboRTxnNO.Properties.PopupFormMinSize = New System.Drawing.Size(400, 0)
        Me.cboRTxnNO.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboRTxnNO.Properties.ValidateOnEnterKey = True
        Me.cboRTxnNO.Properties.View = Me.GridView5
        Me.cboRTxnNO.Size = New System.Drawing.Size(173, 20)
        Me.cboRTxnNO.StyleController = Me.lycFilter
        Me.cboRTxnNO.TabIndex = 2
        '
        'GridView5
        '
        Me.GridView5.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView5.Name = "GridView5"
        Me.GridView5.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView5.OptionsView.ShowGroupPanel = False
        '
        'cmdRFilter
        '
        Me.cmdRFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRFilter.Location = New System.Drawing.Point(205, 32)
        Me.cmdRFilter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdRFilter.Name = "cmdRFilter"
        Me.cmdRFilter.Size = New System.Drawing.Size(56, 22)
        Me.cmdRFilter.StyleController = Me.lycFilter
        ToolTipTitleItem4.Text = "Remark"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Press Enter Refresh Key"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.cmdRFilter.SuperTip = SuperToolTip4
        Me.cmdRFilter.TabIndex = 8
        Me.cmdRFilter.Text = "Re&mark"
        Me.cmdRFilter.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cmdRFilter.ToolTipTitle = "Remark"
        '
        'cmdLocation
        '
        Me.cmdLocation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLocation.Location = New System.Drawing.Point(205, 5)
        Me.cmdLocation.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdLocation.Name = "cmdLocation"
        Me.cmdLocation.Size = New System.Drawing.Size(56, 22)
        Me.cmdLocation.StyleController = Me.lycFilter
        ToolTipTitleItem5.Text = "Location"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Press F2 to Define a location"
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.cmdLocation.SuperTip = SuperToolTip5
        Me.cmdLocation.TabIndex = 5
        Me.cmdLocation.Text = "F2"
        Me.cmdLocation.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Hand
        Me.cmdLocation.ToolTipTitle = "Location"
        '
        'cboItemCode
        '
        Me.cboItemCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboItemCode.EditValue = "ALL"
        Me.cboItemCode.EnterMoveNextControl = True
        Me.cboItemCode.Location = New System.Drawing.Point(56, 32)
        Me.cboItemCode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboItemCode.Name = "cboItemCode"
        Me.cboItemCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboItemCode.Properties.ImmediatePopup = True
        Me.cboItemCode.Properties.NullText = ""
        Me.cboItemCode.Properties.PopupFormMinSize = New System.Drawing.Size(580, 0)
        Me.cboItemCode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        Me.cboItemCode.Properties.ValidateOnEnterKey = True
        Me.cboItemCode.Properties.View = Me.GridView3
        Me.cboItemCode.Size = New System.Drawing.Size(144, 20)
        Me.cboItemCode.StyleController = Me.lycFilter
        ToolTipTitleItem6.Text = "Item Code"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Press Enter to Refresh Key"
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.cboItemCode.SuperTip = SuperToolTip6
        Me.cboItemCode.TabIndex = 7
        '
        'GridView3
        '
        Me.GridView3.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView3.OptionsView.ShowGroupPanel = False
        '
        'cmdFind
        '
        Me.cmdFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFind.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFind.Appearance.Options.UseFont = True
        Me.cmdFind.Location = New System.Drawing.Point(167, 136)
        Me.cmdFind.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdFind.Name = "cmdFind"
        Me.cmdFind.Size = New System.Drawing.Size(94, 22)
        Me.cmdFind.StyleController = Me.lycFilter
        Me.cmdFind.TabIndex = 170
        Me.cmdFind.Text = "Fin&d"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem2.Control = Me.cboRTxnNO
        Me.LayoutControlItem2.CustomizationFormText = "Txn No."
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(192, 31)
        Me.LayoutControlItem2.Text = "Ref. No."
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        '
        'Filter
        '
        Me.Filter.CustomizationFormText = "LayoutControlGroup2"
        Me.Filter.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem16, Me.LayoutControlItem1, Me.LayoutControlItem38, Me.LayoutControlItem5, Me.LayoutControlItem9, Me.LayoutControlItem13})
        Me.Filter.Location = New System.Drawing.Point(0, 0)
        Me.Filter.Name = "Filter"
        Me.Filter.Size = New System.Drawing.Size(265, 641)
        Me.Filter.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Filter.Text = "Filter"
        Me.Filter.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cmdFind
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(162, 131)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(99, 27)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem7.Control = Me.cboLctCode
        Me.LayoutControlItem7.CustomizationFormText = "Location"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(200, 27)
        Me.LayoutControlItem7.Text = "Location"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(46, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdLocation
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(200, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(61, 27)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem11.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem11.Control = Me.cboItemCode
        Me.LayoutControlItem11.CustomizationFormText = "Item Code"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 27)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(200, 27)
        Me.LayoutControlItem11.Text = "Item Code"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(46, 13)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cmdRFilter
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(200, 27)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(61, 27)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem16.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem16.Control = Me.cboSerialNO
        Me.LayoutControlItem16.CustomizationFormText = "Serial No."
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 54)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(200, 27)
        Me.LayoutControlItem16.Text = "Serial No."
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(46, 13)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdSerialNO
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(200, 54)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(61, 27)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem38
        '
        Me.LayoutControlItem38.Control = Me.gcSETxn
        Me.LayoutControlItem38.CustomizationFormText = "LayoutControlItem38"
        Me.LayoutControlItem38.FillControlToClientArea = False
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 158)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem38.Size = New System.Drawing.Size(261, 479)
        Me.LayoutControlItem38.Text = "LayoutControlItem38"
        Me.LayoutControlItem38.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem38.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem38.TextToControlDistance = 0
        Me.LayoutControlItem38.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdAdvanceSearch
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 131)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(162, 27)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem9.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem9.Control = Me.dtFrom
        Me.LayoutControlItem9.CustomizationFormText = "Date Time Start"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 81)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(261, 25)
        Me.LayoutControlItem9.Text = "From"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(46, 13)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem13.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem13.Control = Me.dtTo
        Me.LayoutControlItem13.CustomizationFormText = "Date Time To"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 106)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(261, 25)
        Me.LayoutControlItem13.Text = "To"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(46, 13)
        '
        'EmptySpaceItem10
        '
        Me.EmptySpaceItem10.CustomizationFormText = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Location = New System.Drawing.Point(0, 143)
        Me.EmptySpaceItem10.MaxSize = New System.Drawing.Size(110, 27)
        Me.EmptySpaceItem10.MinSize = New System.Drawing.Size(110, 27)
        Me.EmptySpaceItem10.Name = "EmptySpaceItem10"
        Me.EmptySpaceItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem10.Size = New System.Drawing.Size(110, 27)
        Me.EmptySpaceItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem10.Text = "EmptySpaceItem10"
        Me.EmptySpaceItem10.TextSize = New System.Drawing.Size(0, 0)
        '
        'lycMain
        '
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.lycMain.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lycMain.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.lycMain.Controls.Add(Me.cmdVoid)
        Me.lycMain.Controls.Add(Me.txtTxnNO)
        Me.lycMain.Controls.Add(Me.txtStatus)
        Me.lycMain.Controls.Add(Me.cmdShowCustForm)
        Me.lycMain.Controls.Add(Me.cmdConfirm)
        Me.lycMain.Controls.Add(Me.MemoEdit1)
        Me.lycMain.Controls.Add(Me.cmdPrintList)
        Me.lycMain.Controls.Add(Me.txtRemark)
        Me.lycMain.Controls.Add(Me.DateEdit2)
        Me.lycMain.Controls.Add(Me.cmdSave)
        Me.lycMain.Controls.Add(Me.DateEdit1)
        Me.lycMain.Controls.Add(Me.cmdClear)
        Me.lycMain.Controls.Add(Me.SpinEdit4)
        Me.lycMain.Controls.Add(Me.SpinEdit3)
        Me.lycMain.Controls.Add(Me.SpinEdit2)
        Me.lycMain.Controls.Add(Me.cmdClose)
        Me.lycMain.Controls.Add(Me.SpinEdit1)
        Me.lycMain.Controls.Add(Me.TextEdit8)
        Me.lycMain.Controls.Add(Me.TextEdit7)
        Me.lycMain.Controls.Add(Me.TextEdit6)
        Me.lycMain.Controls.Add(Me.TextEdit5)
        Me.lycMain.Controls.Add(Me.TextEdit4)
        Me.lycMain.Controls.Add(Me.TextEdit3)
        Me.lycMain.Controls.Add(Me.TextEdit2)
        Me.lycMain.Controls.Add(Me.TextEdit1)
        Me.lycMain.Controls.Add(Me.gdStockEdit)
        Me.lycMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lycMain.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem27, Me.LayoutControlItem28, Me.LayoutControlItem22, Me.LayoutControlItem6, Me.LayoutControlItem26})
        Me.lycMain.Location = New System.Drawing.Point(269, 0)
        Me.lycMain.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lycMain.Name = "lycMain"
        Me.lycMain.Root = Me.Detail
        Me.lycMain.Size = New System.Drawing.Size(1102, 667)
        Me.lycMain.TabIndex = 51
        Me.lycMain.Text = "LayoutControl1"
        '
        'cmdVoid
        '
        Me.cmdVoid.Location = New System.Drawing.Point(428, 639)
        Me.cmdVoid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdVoid.Name = "cmdVoid"
        Me.cmdVoid.Size = New System.Drawing.Size(130, 22)
        Me.cmdVoid.StyleController = Me.lycMain
        Me.cmdVoid.TabIndex = 55
        Me.cmdVoid.Text = "&Void"
        '
        'txtTxnNO
        '
        Me.txtTxnNO.Enabled = False
        Me.txtTxnNO.Location = New System.Drawing.Point(919, 5)
        Me.txtTxnNO.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtTxnNO.Name = "txtTxnNO"
        Me.txtTxnNO.Size = New System.Drawing.Size(179, 20)
        Me.txtTxnNO.StyleController = Me.lycMain
        Me.txtTxnNO.TabIndex = 54
        '
        'txtStatus
        '
        Me.txtStatus.Enabled = False
        Me.txtStatus.Location = New System.Drawing.Point(919, 30)
        Me.txtStatus.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(179, 20)
        Me.txtStatus.StyleController = Me.lycMain
        Me.txtStatus.TabIndex = 53
        '
        'cmdShowCustForm
        '
        Me.cmdShowCustForm.Image = CType(resources.GetObject("cmdShowCustForm.Image"), System.Drawing.Image)
        Me.cmdShowCustForm.Location = New System.Drawing.Point(5, 639)
        Me.cmdShowCustForm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdShowCustForm.Name = "cmdShowCustForm"
        Me.cmdShowCustForm.Size = New System.Drawing.Size(56, 24)
        Me.cmdShowCustForm.StyleController = Me.lycMain
        Me.cmdShowCustForm.TabIndex = 50
        Me.cmdShowCustForm.TabStop = False
        Me.cmdShowCustForm.ToolTip = "Click here to show the list of available Customer"
        Me.cmdShowCustForm.ToolTipTitle = "Show Form"
        '
        'cmdConfirm
        '
        Me.cmdConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConfirm.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfirm.Appearance.Options.UseFont = True
        Me.cmdConfirm.Location = New System.Drawing.Point(833, 639)
        Me.cmdConfirm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdConfirm.Name = "cmdConfirm"
        Me.cmdConfirm.Size = New System.Drawing.Size(130, 22)
        Me.cmdConfirm.StyleController = Me.lycMain
        Me.cmdConfirm.TabIndex = 35
        Me.cmdConfirm.Text = "&Confirm"
        '
        'MemoEdit1
        '
        Me.MemoEdit1.Location = New System.Drawing.Point(87, 9)
        Me.MemoEdit1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MemoEdit1.Name = "MemoEdit1"
        Me.MemoEdit1.Size = New System.Drawing.Size(889, 17)
        Me.MemoEdit1.StyleController = Me.lycMain
        Me.MemoEdit1.TabIndex = 36
        '
        'cmdPrintList
        '
        Me.cmdPrintList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrintList.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintList.Appearance.Options.UseFont = True
        Me.cmdPrintList.Location = New System.Drawing.Point(563, 639)
        Me.cmdPrintList.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdPrintList.Name = "cmdPrintList"
        Me.cmdPrintList.Size = New System.Drawing.Size(131, 22)
        Me.cmdPrintList.StyleController = Me.lycMain
        Me.cmdPrintList.TabIndex = 33
        Me.cmdPrintList.Text = "&Print List"
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(77, 561)
        Me.txtRemark.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(1021, 73)
        Me.txtRemark.StyleController = Me.lycMain
        Me.txtRemark.TabIndex = 52
        '
        'DateEdit2
        '
        Me.DateEdit2.EditValue = Nothing
        Me.DateEdit2.Location = New System.Drawing.Point(87, 9)
        Me.DateEdit2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DateEdit2.Name = "DateEdit2"
        Me.DateEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit2.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.DateEdit2.Size = New System.Drawing.Size(889, 20)
        Me.DateEdit2.StyleController = Me.lycMain
        Me.DateEdit2.TabIndex = 35
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Appearance.Options.UseFont = True
        Me.cmdSave.Location = New System.Drawing.Point(699, 639)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(129, 22)
        Me.cmdSave.StyleController = Me.lycMain
        Me.cmdSave.TabIndex = 32
        Me.cmdSave.Text = "&Save"
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.Location = New System.Drawing.Point(80, 9)
        Me.DateEdit1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.DateEdit1.Size = New System.Drawing.Size(896, 20)
        Me.DateEdit1.StyleController = Me.lycMain
        Me.DateEdit1.TabIndex = 34
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Appearance.Options.UseFont = True
        Me.cmdClear.Location = New System.Drawing.Point(293, 639)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(130, 22)
        Me.cmdClear.StyleController = Me.lycMain
        Me.cmdClear.TabIndex = 30
        Me.cmdClear.Text = "&Clear"
        '
        'SpinEdit4
        '
        Me.SpinEdit4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit4.Location = New System.Drawing.Point(87, 9)
        Me.SpinEdit4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SpinEdit4.Name = "SpinEdit4"
        Me.SpinEdit4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.SpinEdit4.Size = New System.Drawing.Size(889, 20)
        Me.SpinEdit4.StyleController = Me.lycMain
        Me.SpinEdit4.TabIndex = 33
        '
        'SpinEdit3
        '
        Me.SpinEdit3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit3.Location = New System.Drawing.Point(79, 42)
        Me.SpinEdit3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SpinEdit3.Name = "SpinEdit3"
        Me.SpinEdit3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.SpinEdit3.Size = New System.Drawing.Size(897, 20)
        Me.SpinEdit3.StyleController = Me.lycMain
        Me.SpinEdit3.TabIndex = 32
        '
        'SpinEdit2
        '
        Me.SpinEdit2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit2.Location = New System.Drawing.Point(79, 42)
        Me.SpinEdit2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SpinEdit2.Name = "SpinEdit2"
        Me.SpinEdit2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.SpinEdit2.Size = New System.Drawing.Size(897, 20)
        Me.SpinEdit2.StyleController = Me.lycMain
        Me.SpinEdit2.TabIndex = 31
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(968, 639)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(130, 22)
        Me.cmdClose.StyleController = Me.lycMain
        Me.cmdClose.TabIndex = 36
        Me.cmdClose.Text = "&Close"
        '
        'SpinEdit1
        '
        Me.SpinEdit1.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.SpinEdit1.Location = New System.Drawing.Point(80, 42)
        Me.SpinEdit1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.SpinEdit1.Name = "SpinEdit1"
        Me.SpinEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.SpinEdit1.Size = New System.Drawing.Size(896, 20)
        Me.SpinEdit1.StyleController = Me.lycMain
        Me.SpinEdit1.TabIndex = 30
        '
        'TextEdit8
        '
        Me.TextEdit8.Location = New System.Drawing.Point(79, 42)
        Me.TextEdit8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit8.Name = "TextEdit8"
        Me.TextEdit8.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit8.StyleController = Me.lycMain
        Me.TextEdit8.TabIndex = 29
        '
        'TextEdit7
        '
        Me.TextEdit7.Location = New System.Drawing.Point(79, 42)
        Me.TextEdit7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit7.Name = "TextEdit7"
        Me.TextEdit7.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit7.StyleController = Me.lycMain
        Me.TextEdit7.TabIndex = 28
        '
        'TextEdit6
        '
        Me.TextEdit6.Location = New System.Drawing.Point(79, 42)
        Me.TextEdit6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit6.Name = "TextEdit6"
        Me.TextEdit6.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit6.StyleController = Me.lycMain
        Me.TextEdit6.TabIndex = 27
        '
        'TextEdit5
        '
        Me.TextEdit5.EditValue = ""
        Me.TextEdit5.Location = New System.Drawing.Point(79, 9)
        Me.TextEdit5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit5.Name = "TextEdit5"
        Me.TextEdit5.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit5.StyleController = Me.lycMain
        Me.TextEdit5.TabIndex = 26
        '
        'TextEdit4
        '
        Me.TextEdit4.Location = New System.Drawing.Point(79, 9)
        Me.TextEdit4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit4.Name = "TextEdit4"
        Me.TextEdit4.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit4.StyleController = Me.lycMain
        Me.TextEdit4.TabIndex = 25
        '
        'TextEdit3
        '
        Me.TextEdit3.Location = New System.Drawing.Point(79, 9)
        Me.TextEdit3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit3.StyleController = Me.lycMain
        Me.TextEdit3.TabIndex = 24
        '
        'TextEdit2
        '
        Me.TextEdit2.Location = New System.Drawing.Point(79, 9)
        Me.TextEdit2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Size = New System.Drawing.Size(897, 20)
        Me.TextEdit2.StyleController = Me.lycMain
        Me.TextEdit2.TabIndex = 23
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(80, 9)
        Me.TextEdit1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(896, 20)
        Me.TextEdit1.StyleController = Me.lycMain
        Me.TextEdit1.TabIndex = 21
        '
        'gdStockEdit
        '
        Me.gdStockEdit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gdStockEdit.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gdStockEdit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gdStockEdit.Location = New System.Drawing.Point(5, 55)
        Me.gdStockEdit.LookAndFeel.SkinName = "Money Twins"
        Me.gdStockEdit.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gdStockEdit.MainView = Me.gvStockEdit
        Me.gdStockEdit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gdStockEdit.Name = "gdStockEdit"
        Me.gdStockEdit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepTextEdit})
        Me.gdStockEdit.Size = New System.Drawing.Size(1093, 501)
        Me.gdStockEdit.TabIndex = 20
        Me.gdStockEdit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.gvStockEdit, Me.gvDetails})
        '
        'gvStockEdit
        '
        Me.gvStockEdit.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockEdit.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockEdit.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.Empty.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gvStockEdit.Appearance.Empty.BackColor2 = System.Drawing.Color.AliceBlue
        Me.gvStockEdit.Appearance.Empty.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.EvenRow.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.EvenRow.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockEdit.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockEdit.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvStockEdit.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.FilterPanel.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.FilterPanel.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.gvStockEdit.Appearance.FixedLine.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.FocusedCell.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.FocusedCell.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.gvStockEdit.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.FocusedRow.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.FocusedRow.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockEdit.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockEdit.Appearance.FooterPanel.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.FooterPanel.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockEdit.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockEdit.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.GroupButton.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.GroupButton.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.GroupButton.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockEdit.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockEdit.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.GroupFooter.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.GroupFooter.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.GroupPanel.BackColor = System.Drawing.Color.RoyalBlue
        Me.gvStockEdit.Appearance.GroupPanel.BackColor2 = System.Drawing.Color.CornflowerBlue
        Me.gvStockEdit.Appearance.GroupPanel.BorderColor = System.Drawing.Color.RoyalBlue
        Me.gvStockEdit.Appearance.GroupPanel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gvStockEdit.Appearance.GroupPanel.ForeColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.GroupPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockEdit.Appearance.GroupPanel.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.GroupPanel.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.GroupPanel.Options.UseFont = True
        Me.gvStockEdit.Appearance.GroupPanel.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockEdit.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.gvStockEdit.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvStockEdit.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.GroupRow.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.GroupRow.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.GroupRow.Options.UseFont = True
        Me.gvStockEdit.Appearance.GroupRow.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockEdit.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvStockEdit.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.gvStockEdit.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.gvStockEdit.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.gvStockEdit.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.gvStockEdit.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvStockEdit.Appearance.HorzLine.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.OddRow.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.OddRow.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gvStockEdit.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.gvStockEdit.Appearance.Preview.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.Preview.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvStockEdit.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.gvStockEdit.Appearance.Row.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.Row.Options.UseFont = True
        Me.gvStockEdit.Appearance.Row.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.RowSeparator.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.gvStockEdit.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.gvStockEdit.Appearance.SelectedRow.Options.UseBackColor = True
        Me.gvStockEdit.Appearance.SelectedRow.Options.UseForeColor = True
        Me.gvStockEdit.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.gvStockEdit.Appearance.VertLine.Options.UseBackColor = True
        Me.gvStockEdit.CustomizationFormBounds = New System.Drawing.Rectangle(737, 375, 217, 193)
        Me.gvStockEdit.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.None
        Me.gvStockEdit.GridControl = Me.gdStockEdit
        Me.gvStockEdit.GroupPanelText = "Double Click Confirm Status to Confirm the Stock Take"
        Me.gvStockEdit.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvStockEdit.Name = "gvStockEdit"
        Me.gvStockEdit.OptionsDetail.AllowExpandEmptyDetails = True
        Me.gvStockEdit.OptionsDetail.ShowDetailTabs = False
        Me.gvStockEdit.OptionsDetail.SmartDetailHeight = True
        Me.gvStockEdit.OptionsPrint.AutoWidth = False
        Me.gvStockEdit.OptionsPrint.PrintDetails = True
        Me.gvStockEdit.OptionsView.ColumnAutoWidth = False
        Me.gvStockEdit.OptionsView.EnableAppearanceEvenRow = True
        Me.gvStockEdit.OptionsView.EnableAppearanceOddRow = True
        '
        'RepTextEdit
        '
        Me.RepTextEdit.AutoHeight = False
        Me.RepTextEdit.Name = "RepTextEdit"
        '
        'gvDetails
        '
        Me.gvDetails.GridControl = Me.gdStockEdit
        Me.gvDetails.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        Me.gvDetails.Name = "gvDetails"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.TextEdit2
        Me.LayoutControlItem14.CustomizationFormText = "Begin Date"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem14.Text = "Begin Date"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.TextEdit3
        Me.LayoutControlItem15.CustomizationFormText = "Begin Time"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem15.Text = "Begin Time"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.TextEdit4
        Me.LayoutControlItem17.CustomizationFormText = "Ending Date"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem17.Text = "Ending Date"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.TextEdit5
        Me.LayoutControlItem18.CustomizationFormText = "Status"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem18.Text = "Status"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.TextEdit6
        Me.LayoutControlItem19.CustomizationFormText = "Begin Date"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem19.Text = "Begin Date"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.TextEdit7
        Me.LayoutControlItem20.CustomizationFormText = "Begin Time"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem20.Text = "Begin Time"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.TextEdit8
        Me.LayoutControlItem21.CustomizationFormText = "Ending Date"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem21.Text = "Ending Date"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.SpinEdit2
        Me.LayoutControlItem23.CustomizationFormText = "Ending Date"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem23.Text = "Ending Date"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.SpinEdit3
        Me.LayoutControlItem24.CustomizationFormText = "Ending Date"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem24.Text = "Ending Date"
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.SpinEdit4
        Me.LayoutControlItem25.CustomizationFormText = "Ending Time"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem25.Text = "Ending Time"
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.DateEdit2
        Me.LayoutControlItem27.CustomizationFormText = "Created Date"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem27.Text = "Created Date"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.MemoEdit1
        Me.LayoutControlItem28.CustomizationFormText = "Remark"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(735, 27)
        Me.LayoutControlItem28.Text = "Remark"
        Me.LayoutControlItem28.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.SpinEdit1
        Me.LayoutControlItem22.CustomizationFormText = "Created Time"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem22.Text = "Created Time"
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.TextEdit1
        Me.LayoutControlItem6.CustomizationFormText = "Created By"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem6.Text = "Created By"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.DateEdit1
        Me.LayoutControlItem26.CustomizationFormText = "Created Date"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(735, 31)
        Me.LayoutControlItem26.Text = "Created Date"
        Me.LayoutControlItem26.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(50, 20)
        '
        'Detail
        '
        Me.Detail.CustomizationFormText = "LayoutСontrolGroup2"
        Me.Detail.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem32, Me.LayoutControlItem33, Me.LayoutControlItem31, Me.EmptySpaceItem5, Me.LayoutControlItem35, Me.LayoutControlItem34, Me.EmptySpaceItem2, Me.EmptySpaceItem6, Me.LayoutControlItem4, Me.LayoutControlItem36, Me.LayoutControlItem37})
        Me.Detail.Location = New System.Drawing.Point(0, 0)
        Me.Detail.Name = "Detail"
        Me.Detail.Size = New System.Drawing.Size(1102, 667)
        Me.Detail.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Detail.Text = "Document"
        Me.Detail.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.gdStockEdit
        Me.LayoutControlItem3.CustomizationFormText = "Stock Take"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(1098, 506)
        Me.LayoutControlItem3.Text = "Stock Take"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.cmdShowCustForm
        Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 634)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem29.Size = New System.Drawing.Size(61, 29)
        Me.LayoutControlItem29.Text = "LayoutControlItem29"
        Me.LayoutControlItem29.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextToControlDistance = 0
        Me.LayoutControlItem29.TextVisible = False
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.cmdClose
        Me.LayoutControlItem30.CustomizationFormText = "LayoutControlItem30"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(963, 634)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem30.Size = New System.Drawing.Size(135, 29)
        Me.LayoutControlItem30.Text = "LayoutControlItem30"
        Me.LayoutControlItem30.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextToControlDistance = 0
        Me.LayoutControlItem30.TextVisible = False
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.cmdClear
        Me.LayoutControlItem32.CustomizationFormText = "LayoutControlItem32"
        Me.LayoutControlItem32.Location = New System.Drawing.Point(288, 634)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem32.Size = New System.Drawing.Size(135, 29)
        Me.LayoutControlItem32.Text = "LayoutControlItem32"
        Me.LayoutControlItem32.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextToControlDistance = 0
        Me.LayoutControlItem32.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.cmdSave
        Me.LayoutControlItem33.CustomizationFormText = "LayoutControlItem33"
        Me.LayoutControlItem33.Location = New System.Drawing.Point(694, 634)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem33.Size = New System.Drawing.Size(134, 29)
        Me.LayoutControlItem33.Text = "LayoutControlItem33"
        Me.LayoutControlItem33.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextToControlDistance = 0
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.cmdPrintList
        Me.LayoutControlItem31.CustomizationFormText = "LayoutControlItem31"
        Me.LayoutControlItem31.Location = New System.Drawing.Point(558, 634)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem31.Size = New System.Drawing.Size(136, 29)
        Me.LayoutControlItem31.Text = "LayoutControlItem31"
        Me.LayoutControlItem31.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextToControlDistance = 0
        Me.LayoutControlItem31.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(61, 634)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(227, 29)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.txtRemark
        Me.LayoutControlItem35.CustomizationFormText = "Remark"
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 556)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem35.Size = New System.Drawing.Size(1098, 78)
        Me.LayoutControlItem35.Text = "Remark"
        Me.LayoutControlItem35.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(67, 13)
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.cmdConfirm
        Me.LayoutControlItem34.CustomizationFormText = "LayoutControlItem34"
        Me.LayoutControlItem34.Location = New System.Drawing.Point(828, 634)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem34.Size = New System.Drawing.Size(135, 29)
        Me.LayoutControlItem34.Text = "LayoutControlItem34"
        Me.LayoutControlItem34.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextToControlDistance = 0
        Me.LayoutControlItem34.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(842, 25)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 25)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(842, 25)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem4.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem4.Control = Me.txtStatus
        Me.LayoutControlItem4.CustomizationFormText = "Status"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(842, 25)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(256, 25)
        Me.LayoutControlItem4.Text = "Status"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(67, 13)
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.txtTxnNO
        Me.LayoutControlItem36.CustomizationFormText = "Document No"
        Me.LayoutControlItem36.Location = New System.Drawing.Point(842, 0)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem36.Size = New System.Drawing.Size(256, 25)
        Me.LayoutControlItem36.Text = "Document No:"
        Me.LayoutControlItem36.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(67, 13)
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.cmdVoid
        Me.LayoutControlItem37.CustomizationFormText = "LayoutControlItem37"
        Me.LayoutControlItem37.Location = New System.Drawing.Point(423, 634)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem37.Size = New System.Drawing.Size(135, 29)
        Me.LayoutControlItem37.Text = "LayoutControlItem37"
        Me.LayoutControlItem37.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextToControlDistance = 0
        Me.LayoutControlItem37.TextVisible = False
        '
        'XtraFrmStockEdit
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1371, 667)
        Me.Controls.Add(Me.lycMain)
        Me.Controls.Add(Me.dpFilter)
        Me.LookAndFeel.SkinName = "Seven Classic"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "XtraFrmStockEdit"
        Me.Text = "Stock Take Confirmation"
        CType(Me.lyRmk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarAndDockingController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dpFilter.ResumeLayout(False)
        Me.DockPanel2_Container.ResumeLayout(False)
        CType(Me.lycFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycFilter.ResumeLayout(False)
        CType(Me.dtTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSETxn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSETxn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSerialNO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboLctCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRTxnNO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboItemCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Filter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lycMain.ResumeLayout(False)
        CType(Me.txtTxnNO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRemark.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit2.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SpinEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gdStockEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvStockEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTextEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

Partial Class XtraFrmGeneralEditor
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmGeneralEditor))
        Me.LayoutControlGeneralEditor = New DevExpress.XtraLayout.LayoutControl()
        Me.reserve_col8 = New DevExpress.XtraEditors.TextEdit()
        Me.reserve_col14 = New DevExpress.XtraEditors.SpinEdit()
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
        Me.txtCode = New DevExpress.XtraEditors.TextEdit()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDesc = New DevExpress.XtraEditors.MemoEdit()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpBox = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblCode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lbldesc = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.ToolTipGeneral = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.LayoutControlGeneralEditor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlGeneralEditor.SuspendLayout()
        CType(Me.reserve_col8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reserve_col14.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbldesc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControlGeneralEditor
        '
        Me.LayoutControlGeneralEditor.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlGeneralEditor.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlGeneralEditor.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlGeneralEditor.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col8)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col14)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col13)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col12)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col11)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col10)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col9)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col15)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col7)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col6)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col5)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col4)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col3)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col2)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.reserve_col1)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.sbCustomization)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.txtCode)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.cmdClose)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.txtDesc)
        Me.LayoutControlGeneralEditor.Controls.Add(Me.cmdSave)
        Me.LayoutControlGeneralEditor.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlGeneralEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlGeneralEditor.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem18, Me.LayoutControlItem17})
        Me.LayoutControlGeneralEditor.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGeneralEditor.LookAndFeel.SkinName = "Blue"
        Me.LayoutControlGeneralEditor.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlGeneralEditor.Name = "LayoutControlGeneralEditor"
        Me.LayoutControlGeneralEditor.Root = Me.LayoutControlGroup1
        Me.LayoutControlGeneralEditor.Size = New System.Drawing.Size(804, 553)
        Me.LayoutControlGeneralEditor.TabIndex = 3
        Me.LayoutControlGeneralEditor.Text = "LayoutControl1"
        '
        'reserve_col8
        '
        Me.reserve_col8.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col8.Name = "reserve_col8"
        Me.reserve_col8.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col8.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col8.TabIndex = 26
        Me.reserve_col8.Tag = "reserve_col8"
        '
        'reserve_col14
        '
        Me.reserve_col14.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.reserve_col14.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col14.Name = "reserve_col14"
        Me.reserve_col14.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col14.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col14.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col14.TabIndex = 25
        Me.reserve_col14.Tag = "reserve_col14"
        '
        'reserve_col13
        '
        Me.reserve_col13.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.reserve_col13.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col13.Name = "reserve_col13"
        Me.reserve_col13.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col13.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col13.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col13.TabIndex = 24
        Me.reserve_col13.Tag = "reserve_col13"
        '
        'reserve_col12
        '
        Me.reserve_col12.EditValue = Nothing
        Me.reserve_col12.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col12.Name = "reserve_col12"
        Me.reserve_col12.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.reserve_col12.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col12.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col12.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col12.TabIndex = 23
        Me.reserve_col12.Tag = "reserve_col12"
        '
        'reserve_col11
        '
        Me.reserve_col11.EditValue = Nothing
        Me.reserve_col11.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col11.Name = "reserve_col11"
        Me.reserve_col11.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.reserve_col11.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.reserve_col11.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col11.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col11.TabIndex = 22
        Me.reserve_col11.Tag = "reserve_col11"
        '
        'reserve_col10
        '
        Me.reserve_col10.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col10.Name = "reserve_col10"
        Me.reserve_col10.Properties.Caption = "CheckEdit"
        Me.reserve_col10.Size = New System.Drawing.Size(696, 18)
        Me.reserve_col10.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col10.TabIndex = 21
        Me.reserve_col10.Tag = "reserve_col10"
        '
        'reserve_col9
        '
        Me.reserve_col9.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col9.Name = "reserve_col9"
        Me.reserve_col9.Properties.Caption = "CheckEdit"
        Me.reserve_col9.Size = New System.Drawing.Size(696, 18)
        Me.reserve_col9.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col9.TabIndex = 20
        Me.reserve_col9.Tag = "reserve_col9"
        '
        'reserve_col15
        '
        Me.reserve_col15.Location = New System.Drawing.Point(116, 100)
        Me.reserve_col15.Name = "reserve_col15"
        Me.reserve_col15.Size = New System.Drawing.Size(251, 40)
        Me.reserve_col15.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col15.TabIndex = 19
        Me.reserve_col15.Tag = "reserve_col15"
        '
        'reserve_col7
        '
        Me.reserve_col7.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col7.Name = "reserve_col7"
        Me.reserve_col7.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col7.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col7.TabIndex = 17
        Me.reserve_col7.Tag = "reserve_col7"
        '
        'reserve_col6
        '
        Me.reserve_col6.Location = New System.Drawing.Point(101, 151)
        Me.reserve_col6.Name = "reserve_col6"
        Me.reserve_col6.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col6.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col6.TabIndex = 16
        Me.reserve_col6.Tag = "reserve_col6"
        '
        'reserve_col5
        '
        Me.reserve_col5.Location = New System.Drawing.Point(101, 127)
        Me.reserve_col5.Name = "reserve_col5"
        Me.reserve_col5.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col5.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col5.TabIndex = 15
        Me.reserve_col5.Tag = "reserve_col5"
        '
        'reserve_col4
        '
        Me.reserve_col4.Location = New System.Drawing.Point(101, 127)
        Me.reserve_col4.Name = "reserve_col4"
        Me.reserve_col4.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col4.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col4.TabIndex = 14
        Me.reserve_col4.Tag = "reserve_col4"
        '
        'reserve_col3
        '
        Me.reserve_col3.Location = New System.Drawing.Point(101, 127)
        Me.reserve_col3.Name = "reserve_col3"
        Me.reserve_col3.Size = New System.Drawing.Size(696, 20)
        Me.reserve_col3.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col3.TabIndex = 13
        Me.reserve_col3.Tag = "reserve_col3"
        '
        'reserve_col2
        '
        Me.reserve_col2.Location = New System.Drawing.Point(101, 127)
        Me.reserve_col2.Name = "reserve_col2"
        Me.reserve_col2.Size = New System.Drawing.Size(680, 20)
        Me.reserve_col2.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col2.TabIndex = 12
        Me.reserve_col2.Tag = "reserve_col2"
        '
        'reserve_col1
        '
        Me.reserve_col1.Location = New System.Drawing.Point(101, 127)
        Me.reserve_col1.Name = "reserve_col1"
        Me.reserve_col1.Size = New System.Drawing.Size(680, 20)
        Me.reserve_col1.StyleController = Me.LayoutControlGeneralEditor
        Me.reserve_col1.TabIndex = 11
        Me.reserve_col1.Tag = "reserve_col1"
        '
        'sbCustomization
        '
        Me.sbCustomization.Image = CType(resources.GetObject("sbCustomization.Image"), System.Drawing.Image)
        Me.sbCustomization.Location = New System.Drawing.Point(8, 522)
        Me.sbCustomization.Name = "sbCustomization"
        Me.sbCustomization.Size = New System.Drawing.Size(29, 24)
        Me.sbCustomization.StyleController = Me.LayoutControlGeneralEditor
        Me.sbCustomization.TabIndex = 10
        Me.sbCustomization.TabStop = False
        Me.sbCustomization.ToolTip = "Ρυθμίσεις" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Δημιουργήστε το δικό σας πρότυπο αποθήκευσης των διαστάσεων και της ανάταξης των στηλών του πίνακα"
        Me.sbCustomization.ToolTipTitle = "ΠΡΟΤΥΠΟ ΠΙΝΑΚΑ"
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(116, 39)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Properties.MaxLength = 30
        Me.txtCode.Size = New System.Drawing.Size(250, 20)
        Me.txtCode.StyleController = Me.LayoutControlGeneralEditor
        Me.txtCode.TabIndex = 2
        Me.txtCode.Tag = "code"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(708, 522)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.StyleController = Me.LayoutControlGeneralEditor
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "&Ακύρωση"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(116, 70)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(250, 16)
        Me.txtDesc.StyleController = Me.LayoutControlGeneralEditor
        Me.txtDesc.TabIndex = 3
        Me.txtDesc.Tag = "descript"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(608, 522)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.StyleController = Me.LayoutControlGeneralEditor
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "&Αποθήκευση"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem2.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem2.Control = Me.reserve_col1
        Me.LayoutControlItem2.CustomizationFormText = "reserve #1"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(784, 31)
        Me.LayoutControlItem2.Tag = "reserve_col1"
        Me.LayoutControlItem2.Text = "Αποθεματικό #1:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem5.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem5.Control = Me.reserve_col2
        Me.LayoutControlItem5.CustomizationFormText = "reserve #2"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(784, 31)
        Me.LayoutControlItem5.Tag = "reserve_col2"
        Me.LayoutControlItem5.Text = "Αποθεματικό #2:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem6.Control = Me.reserve_col3
        Me.LayoutControlItem6.CustomizationFormText = "reserve #3"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem6.Tag = "reserve_col3"
        Me.LayoutControlItem6.Text = "Αποθεματικό #3:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem7.Control = Me.reserve_col4
        Me.LayoutControlItem7.CustomizationFormText = "reserve #4"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem7.Tag = "reserve_col4"
        Me.LayoutControlItem7.Text = "Αποθεματικό #4:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem8.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem8.Control = Me.reserve_col5
        Me.LayoutControlItem8.CustomizationFormText = "reserve #5"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 119)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem8.Tag = "reserve_col5"
        Me.LayoutControlItem8.Text = "Αποθεματικό #5:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem9.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem9.Control = Me.reserve_col6
        Me.LayoutControlItem9.CustomizationFormText = "reserve #6"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem9.Tag = "reserve_col6"
        Me.LayoutControlItem9.Text = "Αποθεματικό #6:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem10.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem10.Control = Me.reserve_col7
        Me.LayoutControlItem10.CustomizationFormText = "reserve #7"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem10.Tag = "reserve_col7"
        Me.LayoutControlItem10.Text = "Αποθεματικό #7:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem11.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem11.Control = Me.reserve_col8
        Me.LayoutControlItem11.CustomizationFormText = "reserve #8"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem11.Tag = "reserve_col8"
        Me.LayoutControlItem11.Text = "Αποθεματικό #8:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem13.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem13.Control = Me.reserve_col9
        Me.LayoutControlItem13.CustomizationFormText = "reserve #9"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(800, 29)
        Me.LayoutControlItem13.Tag = "reserve_col9"
        Me.LayoutControlItem13.Text = "Αποθεματικό #9:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem14.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem14.Control = Me.reserve_col10
        Me.LayoutControlItem14.CustomizationFormText = "reserve #10"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(800, 29)
        Me.LayoutControlItem14.Tag = "reserve_col10"
        Me.LayoutControlItem14.Text = "Αποθεματικό #10:"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem15.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem15.Control = Me.reserve_col11
        Me.LayoutControlItem15.CustomizationFormText = "reserve #11"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem15.Tag = "reserve_col11"
        Me.LayoutControlItem15.Text = "Αποθεματικό #11:"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem16.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem16.Control = Me.reserve_col12
        Me.LayoutControlItem16.CustomizationFormText = "reserve #12"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem16.Tag = "reserve_col12"
        Me.LayoutControlItem16.Text = "Αποθεματικό #12:"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem18.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem18.Control = Me.reserve_col14
        Me.LayoutControlItem18.CustomizationFormText = "reserve #14 (number)"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem18.Tag = "reserve_col14"
        Me.LayoutControlItem18.Text = "Αποθεματικό #14:"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem17.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem17.Control = Me.reserve_col13
        Me.LayoutControlItem17.CustomizationFormText = "reserve #13 (number)"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 143)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(800, 31)
        Me.LayoutControlItem17.Tag = "reserve_col13"
        Me.LayoutControlItem17.Text = "Αποθεματικό #13:"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(88, 20)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.grpBox, Me.LayoutControlItem1, Me.EmptySpaceItem3, Me.EmptySpaceItem6, Me.LayoutControlItem12, Me.EmptySpaceItem1, Me.EmptySpaceItem7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(804, 553)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(40, 514)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(560, 35)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdSave
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(600, 514)
        Me.LayoutControlItem3.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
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
        'grpBox
        '
        Me.grpBox.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBox.AppearanceGroup.Options.UseFont = True
        Me.grpBox.CustomizationFormText = "Βασικά στοιχεία φορέα"
        Me.grpBox.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblCode, Me.lbldesc, Me.EmptySpaceItem4, Me.EmptySpaceItem5})
        Me.grpBox.Location = New System.Drawing.Point(0, 10)
        Me.grpBox.Name = "grpBox"
        Me.grpBox.Size = New System.Drawing.Size(800, 82)
        Me.grpBox.Text = "Βασικά στοιχεία φορέα"
        '
        'lblCode
        '
        Me.lblCode.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lblCode.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblCode.Control = Me.txtCode
        Me.lblCode.CustomizationFormText = "Κωδ."
        Me.lblCode.Location = New System.Drawing.Point(43, 0)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(323, 31)
        Me.lblCode.Text = "Κωδικός:"
        Me.lblCode.TextLocation = DevExpress.Utils.Locations.Left
        Me.lblCode.TextSize = New System.Drawing.Size(57, 13)
        '
        'lbldesc
        '
        Me.lbldesc.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lbldesc.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lbldesc.Control = Me.txtDesc
        Me.lbldesc.CustomizationFormText = "Περιγραφή"
        Me.lbldesc.Location = New System.Drawing.Point(43, 31)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(323, 27)
        Me.lbldesc.Text = "Περιγραφή:"
        Me.lbldesc.TextLocation = DevExpress.Utils.Locations.Left
        Me.lbldesc.TextSize = New System.Drawing.Size(57, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AppearanceItemCaption.BackColor = System.Drawing.Color.Lavender
        Me.EmptySpaceItem4.AppearanceItemCaption.Options.UseBackColor = True
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(43, 58)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(366, 0)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(428, 58)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem5"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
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
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(800, 10)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 143)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(800, 371)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem12.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem12.Control = Me.reserve_col15
        Me.LayoutControlItem12.CustomizationFormText = "reserve #15 (Note)"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(46, 92)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(324, 51)
        Me.LayoutControlItem12.Text = "Αποθεματικό #15:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(57, 13)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 92)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(46, 51)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(370, 92)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(430, 51)
        Me.EmptySpaceItem7.Text = "EmptySpaceItem7"
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'ToolTipGeneral
        '
        Me.ToolTipGeneral.IconSize = DevExpress.Utils.ToolTipIconSize.Small
        Me.ToolTipGeneral.Rounded = True
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'XtraFrmGeneralEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 553)
        Me.Controls.Add(Me.LayoutControlGeneralEditor)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmGeneralEditor"
        Me.Text = "Φόρμα Επεξεργασία Γενικών Στοιχείων"
        CType(Me.LayoutControlGeneralEditor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlGeneralEditor.ResumeLayout(False)
        CType(Me.reserve_col8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reserve_col14.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbldesc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmSearchItem
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.lblMsg = New DevExpress.XtraEditors.LabelControl
        Me.chklistItemCode = New System.Windows.Forms.CheckedListBox
        Me.chkListCategory = New System.Windows.Forms.CheckedListBox
        Me.chkListGroup = New System.Windows.Forms.CheckedListBox
        Me.cmdReset = New DevExpress.XtraEditors.SimpleButton
        Me.txtKeyword = New DevExpress.XtraEditors.ButtonEdit
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.radAdvSearch = New System.Windows.Forms.RadioButton
        Me.radStdSearch = New System.Windows.Forms.RadioButton
        Me.cmdSearch = New DevExpress.XtraEditors.SimpleButton
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycgAdvSearch = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.lycgStdSearch = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lySearch = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtKeyword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycgAdvSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycgStdSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lySearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.lblMsg)
        Me.LayoutControl1.Controls.Add(Me.chklistItemCode)
        Me.LayoutControl1.Controls.Add(Me.chkListCategory)
        Me.LayoutControl1.Controls.Add(Me.chkListGroup)
        Me.LayoutControl1.Controls.Add(Me.cmdReset)
        Me.LayoutControl1.Controls.Add(Me.txtKeyword)
        Me.LayoutControl1.Controls.Add(Me.cmdCancel)
        Me.LayoutControl1.Controls.Add(Me.cmdAccept)
        Me.LayoutControl1.Controls.Add(Me.radAdvSearch)
        Me.LayoutControl1.Controls.Add(Me.radStdSearch)
        Me.LayoutControl1.Controls.Add(Me.cmdSearch)
        Me.LayoutControl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.LookAndFeel.SkinName = "Money Twins"
        Me.LayoutControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(816, 596)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'lblMsg
        '
        Me.lblMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsg.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Appearance.Options.UseForeColor = True
        Me.lblMsg.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblMsg.Location = New System.Drawing.Point(146, 538)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(660, 13)
        Me.lblMsg.StyleController = Me.LayoutControl1
        Me.lblMsg.TabIndex = 10
        '
        'chklistItemCode
        '
        Me.chklistItemCode.BackColor = System.Drawing.Color.GhostWhite
        Me.chklistItemCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chklistItemCode.CheckOnClick = True
        Me.chklistItemCode.FormattingEnabled = True
        Me.chklistItemCode.IntegralHeight = False
        Me.chklistItemCode.Location = New System.Drawing.Point(146, 259)
        Me.chklistItemCode.Name = "chklistItemCode"
        Me.chklistItemCode.Size = New System.Drawing.Size(660, 268)
        Me.chklistItemCode.TabIndex = 1
        '
        'chkListCategory
        '
        Me.chkListCategory.BackColor = System.Drawing.Color.GhostWhite
        Me.chkListCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chkListCategory.CheckOnClick = True
        Me.chkListCategory.FormattingEnabled = True
        Me.chkListCategory.IntegralHeight = False
        Me.chkListCategory.Location = New System.Drawing.Point(469, 47)
        Me.chkListCategory.Name = "chkListCategory"
        Me.chkListCategory.Size = New System.Drawing.Size(337, 128)
        Me.chkListCategory.TabIndex = 9
        '
        'chkListGroup
        '
        Me.chkListGroup.BackColor = System.Drawing.Color.GhostWhite
        Me.chkListGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.chkListGroup.CheckOnClick = True
        Me.chkListGroup.FormattingEnabled = True
        Me.chkListGroup.IntegralHeight = False
        Me.chkListGroup.Location = New System.Drawing.Point(146, 47)
        Me.chkListGroup.Name = "chkListGroup"
        Me.chkListGroup.Size = New System.Drawing.Size(312, 128)
        Me.chkListGroup.TabIndex = 8
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(520, 565)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(89, 24)
        Me.cmdReset.StyleController = Me.LayoutControl1
        Me.cmdReset.TabIndex = 3
        Me.cmdReset.Text = "(&N) Reset"
        '
        'txtKeyword
        '
        Me.txtKeyword.EnterMoveNextControl = True
        Me.txtKeyword.Location = New System.Drawing.Point(221, 210)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        SerializableAppearanceObject1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        SerializableAppearanceObject1.Options.UseFont = True
        SerializableAppearanceObject1.Options.UseTextOptions = True
        SerializableAppearanceObject1.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        SerializableAppearanceObject1.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Bottom
        Me.txtKeyword.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1)})
        Me.txtKeyword.Size = New System.Drawing.Size(277, 20)
        Me.txtKeyword.StyleController = Me.LayoutControl1
        Me.txtKeyword.TabIndex = 0
        Me.txtKeyword.ToolTip = "Press Enter to Search"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(720, 565)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(89, 24)
        Me.cmdCancel.StyleController = Me.LayoutControl1
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "(&C) Cancel"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(620, 565)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(89, 24)
        Me.cmdAccept.StyleController = Me.LayoutControl1
        Me.cmdAccept.TabIndex = 4
        Me.cmdAccept.Text = "(&A) Accept"
        '
        'radAdvSearch
        '
        Me.radAdvSearch.Location = New System.Drawing.Point(11, 29)
        Me.radAdvSearch.Name = "radAdvSearch"
        Me.radAdvSearch.Size = New System.Drawing.Size(118, 26)
        Me.radAdvSearch.TabIndex = 6
        Me.radAdvSearch.TabStop = True
        Me.radAdvSearch.Text = "Advance Search"
        Me.radAdvSearch.UseVisualStyleBackColor = True
        '
        'radStdSearch
        '
        Me.radStdSearch.Location = New System.Drawing.Point(11, 66)
        Me.radStdSearch.Name = "radStdSearch"
        Me.radStdSearch.Size = New System.Drawing.Size(118, 26)
        Me.radStdSearch.TabIndex = 7
        Me.radStdSearch.TabStop = True
        Me.radStdSearch.Text = "Standard Search"
        Me.radStdSearch.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(420, 565)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(89, 24)
        Me.cmdSearch.StyleController = Me.LayoutControl1
        Me.cmdSearch.TabIndex = 2
        Me.cmdSearch.Text = "(&S) Search"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem11, Me.EmptySpaceItem2, Me.lycgAdvSearch, Me.LayoutControlGroup4, Me.lycgStdSearch, Me.lySearch})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(816, 596)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdAccept
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(612, 557)
        Me.LayoutControlItem8.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem8.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem8.Name = "LayoutControlItem10"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem8.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem8.Text = "LayoutControlItem10"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdCancel
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(712, 557)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem9.Name = "LayoutControlItem7"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "LayoutControlItem7"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cmdReset
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(512, 557)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(100, 35)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(135, 557)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(277, 35)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'lycgAdvSearch
        '
        Me.lycgAdvSearch.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lycgAdvSearch.AppearanceGroup.Options.UseFont = True
        Me.lycgAdvSearch.CustomizationFormText = "Advance Search"
        Me.lycgAdvSearch.ExpandButtonVisible = True
        Me.lycgAdvSearch.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4})
        Me.lycgAdvSearch.Location = New System.Drawing.Point(135, 0)
        Me.lycgAdvSearch.Name = "lycgAdvSearch"
        Me.lycgAdvSearch.Size = New System.Drawing.Size(677, 181)
        Me.lycgAdvSearch.Text = "Advance Search"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem3.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem3.Control = Me.chkListGroup
        Me.LayoutControlItem3.CustomizationFormText = "PS Group"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "PS Group"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(323, 157)
        Me.LayoutControlItem3.Text = "PS Group"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(70, 13)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem4.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem4.Control = Me.chkListCategory
        Me.LayoutControlItem4.CustomizationFormText = "PS Category"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(323, 0)
        Me.LayoutControlItem4.Name = "PS Category"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(348, 157)
        Me.LayoutControlItem4.Text = "PS Category"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(70, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Search Item Criteria"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem1, Me.EmptySpaceItem1})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(135, 592)
        Me.LayoutControlGroup4.Text = "Search Criteria"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.radStdSearch
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 37)
        Me.LayoutControlItem2.MinSize = New System.Drawing.Size(31, 35)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(129, 37)
        Me.LayoutControlItem2.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.radAdvSearch
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(31, 35)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(129, 37)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 74)
        Me.EmptySpaceItem1.MaxSize = New System.Drawing.Size(129, 494)
        Me.EmptySpaceItem1.MinSize = New System.Drawing.Size(129, 494)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(129, 494)
        Me.EmptySpaceItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'lycgStdSearch
        '
        Me.lycgStdSearch.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lycgStdSearch.AppearanceGroup.Options.UseFont = True
        Me.lycgStdSearch.CustomizationFormText = "Standard Search"
        Me.lycgStdSearch.ExpandButtonVisible = True
        Me.lycgStdSearch.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.EmptySpaceItem3, Me.LayoutControlItem5, Me.LayoutControlItem6})
        Me.lycgStdSearch.Location = New System.Drawing.Point(135, 181)
        Me.lycgStdSearch.Name = "lycgStdSearch"
        Me.lycgStdSearch.Size = New System.Drawing.Size(677, 376)
        Me.lycgStdSearch.Text = "Standard Search"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtKeyword
        Me.LayoutControlItem10.CustomizationFormText = "Enter Keyword"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(363, 31)
        Me.LayoutControlItem10.Text = "Enter Keyword"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(70, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(363, 0)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(308, 31)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem5.AppearanceItemCaption.ForeColor = System.Drawing.Color.Maroon
        Me.LayoutControlItem5.AppearanceItemCaption.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem5.Control = Me.chklistItemCode
        Me.LayoutControlItem5.CustomizationFormText = "Item Code"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem5.Name = "Item Code"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(671, 297)
        Me.LayoutControlItem5.Text = "Item Code"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(70, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lblMsg
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 328)
        Me.LayoutControlItem6.Name = "Msg"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(671, 24)
        Me.LayoutControlItem6.Text = "Msg"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'lySearch
        '
        Me.lySearch.Control = Me.cmdSearch
        Me.lySearch.CustomizationFormText = "LayoutControlItem3"
        Me.lySearch.Location = New System.Drawing.Point(412, 557)
        Me.lySearch.MaxSize = New System.Drawing.Size(100, 35)
        Me.lySearch.MinSize = New System.Drawing.Size(100, 35)
        Me.lySearch.Name = "LayoutControlItem3"
        Me.lySearch.Size = New System.Drawing.Size(100, 35)
        Me.lySearch.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.lySearch.Text = "LayoutControlItem3"
        Me.lySearch.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lySearch.TextLocation = DevExpress.Utils.Locations.Left
        Me.lySearch.TextSize = New System.Drawing.Size(0, 0)
        Me.lySearch.TextToControlDistance = 0
        Me.lySearch.TextVisible = False
        '
        'XtraFrmSearchItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 596)
        Me.Controls.Add(Me.LayoutControl1)
        Me.LookAndFeel.SkinName = "Office 2007 Green"
        Me.Name = "XtraFrmSearchItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Item"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtKeyword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycgAdvSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycgStdSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lySearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtKeyword As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSearch As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents radStdSearch As System.Windows.Forms.RadioButton
    Friend WithEvents radAdvSearch As System.Windows.Forms.RadioButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lySearch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycgAdvSearch As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lycgStdSearch As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkListGroup As System.Windows.Forms.CheckedListBox
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chklistItemCode As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkListCategory As System.Windows.Forms.CheckedListBox
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblMsg As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmAddLocationCode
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
        Me.components = New System.ComponentModel.Container()
        Me.txtLocationCode = New DevExpress.XtraEditors.TextEdit()
        Me.XtraFrmAddLocationCodeConvertedLayout = New DevExpress.XtraLayout.LayoutControl()
        Me.txtArea = New DevExpress.XtraEditors.TextEdit()
        Me.txtRackCol = New DevExpress.XtraEditors.TextEdit()
        Me.txtRackLevel = New DevExpress.XtraEditors.TextEdit()
        Me.txtRackingName = New DevExpress.XtraEditors.TextEdit()
        Me.txtItemLimit = New DevExpress.XtraEditors.TextEdit()
        Me.Rdfalse = New System.Windows.Forms.RadioButton()
        Me.RdTrue = New System.Windows.Forms.RadioButton()
        Me.txtRackColPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.TxtRackLevelPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        CType(Me.txtLocationCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraFrmAddLocationCodeConvertedLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraFrmAddLocationCodeConvertedLayout.SuspendLayout()
        CType(Me.txtArea.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRackCol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRackLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRackingName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRackColPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRackLevelPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtLocationCode
        '
        Me.txtLocationCode.Location = New System.Drawing.Point(109, 205)
        Me.txtLocationCode.Name = "txtLocationCode"
        Me.txtLocationCode.Properties.ReadOnly = True
        Me.txtLocationCode.Size = New System.Drawing.Size(308, 20)
        Me.txtLocationCode.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtLocationCode.TabIndex = 6
        '
        'XtraFrmAddLocationCodeConvertedLayout
        '
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtArea)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtRackCol)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtRackLevel)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtRackingName)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtItemLimit)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.Rdfalse)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.RdTrue)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtRackColPrefix)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.TxtRackLevelPrefix)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.cmdAccept)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.cmdCancel)
        Me.XtraFrmAddLocationCodeConvertedLayout.Controls.Add(Me.txtLocationCode)
        Me.XtraFrmAddLocationCodeConvertedLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.XtraFrmAddLocationCodeConvertedLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraFrmAddLocationCodeConvertedLayout.Location = New System.Drawing.Point(0, 0)
        Me.XtraFrmAddLocationCodeConvertedLayout.LookAndFeel.SkinName = "Blue"
        Me.XtraFrmAddLocationCodeConvertedLayout.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraFrmAddLocationCodeConvertedLayout.Name = "XtraFrmAddLocationCodeConvertedLayout"
        Me.XtraFrmAddLocationCodeConvertedLayout.Root = Me.LayoutControlGroup1
        Me.XtraFrmAddLocationCodeConvertedLayout.Size = New System.Drawing.Size(424, 262)
        Me.XtraFrmAddLocationCodeConvertedLayout.TabIndex = 2
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(109, 26)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Properties.ReadOnly = True
        Me.txtArea.Size = New System.Drawing.Size(308, 20)
        Me.txtArea.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtArea.TabIndex = 15
        '
        'txtRackCol
        '
        Me.txtRackCol.Location = New System.Drawing.Point(313, 101)
        Me.txtRackCol.Name = "txtRackCol"
        Me.txtRackCol.Size = New System.Drawing.Size(104, 20)
        Me.txtRackCol.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtRackCol.TabIndex = 14
        '
        'txtRackLevel
        '
        Me.txtRackLevel.Location = New System.Drawing.Point(313, 76)
        Me.txtRackLevel.Name = "txtRackLevel"
        Me.txtRackLevel.Size = New System.Drawing.Size(104, 20)
        Me.txtRackLevel.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtRackLevel.TabIndex = 13
        '
        'txtRackingName
        '
        Me.txtRackingName.Location = New System.Drawing.Point(109, 51)
        Me.txtRackingName.Name = "txtRackingName"
        Me.txtRackingName.Size = New System.Drawing.Size(308, 20)
        Me.txtRackingName.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtRackingName.TabIndex = 12
        '
        'txtItemLimit
        '
        Me.txtItemLimit.Location = New System.Drawing.Point(109, 180)
        Me.txtItemLimit.Name = "txtItemLimit"
        Me.txtItemLimit.Size = New System.Drawing.Size(98, 20)
        Me.txtItemLimit.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtItemLimit.TabIndex = 11
        '
        'Rdfalse
        '
        Me.Rdfalse.Location = New System.Drawing.Point(116, 147)
        Me.Rdfalse.Name = "Rdfalse"
        Me.Rdfalse.Size = New System.Drawing.Size(298, 25)
        Me.Rdfalse.TabIndex = 10
        Me.Rdfalse.TabStop = True
        Me.Rdfalse.Text = "RadioButton1"
        Me.Rdfalse.UseVisualStyleBackColor = True
        '
        'RdTrue
        '
        Me.RdTrue.Location = New System.Drawing.Point(11, 147)
        Me.RdTrue.Name = "RdTrue"
        Me.RdTrue.Size = New System.Drawing.Size(100, 25)
        Me.RdTrue.TabIndex = 9
        Me.RdTrue.TabStop = True
        Me.RdTrue.Text = "RadioButton2"
        Me.RdTrue.UseVisualStyleBackColor = True
        '
        'txtRackColPrefix
        '
        Me.txtRackColPrefix.Location = New System.Drawing.Point(109, 101)
        Me.txtRackColPrefix.Name = "txtRackColPrefix"
        Me.txtRackColPrefix.Size = New System.Drawing.Size(98, 20)
        Me.txtRackColPrefix.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.txtRackColPrefix.TabIndex = 8
        '
        'TxtRackLevelPrefix
        '
        Me.TxtRackLevelPrefix.Location = New System.Drawing.Point(109, 76)
        Me.TxtRackLevelPrefix.Name = "TxtRackLevelPrefix"
        Me.TxtRackLevelPrefix.Size = New System.Drawing.Size(98, 20)
        Me.TxtRackLevelPrefix.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.TxtRackLevelPrefix.TabIndex = 7
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(219, 233)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(96, 22)
        Me.cmdAccept.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.cmdAccept.TabIndex = 1
        Me.cmdAccept.Text = "cmdAccept"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(320, 233)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 22)
        Me.cmdCancel.StyleController = Me.XtraFrmAddLocationCodeConvertedLayout
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "cmdCancel"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(424, 262)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdAccept
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(214, 228)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(101, 30)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdCancel
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(315, 228)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(105, 30)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Add Location"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlGroup3, Me.LayoutControlItem11, Me.EmptySpaceItem2, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem12})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(420, 228)
        Me.LayoutControlGroup2.Text = "Add Location"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem3.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem3.Control = Me.txtLocationCode
        Me.LayoutControlItem3.CustomizationFormText = "Location Code"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 179)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(414, 25)
        Me.LayoutControlItem3.Text = "Location Code"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem7.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem7.Control = Me.TxtRackLevelPrefix
        Me.LayoutControlItem7.CustomizationFormText = "Rack Level Prefix"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 50)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(204, 25)
        Me.LayoutControlItem7.Text = "Rack Level Prefix"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem8.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem8.Control = Me.txtRackColPrefix
        Me.LayoutControlItem8.CustomizationFormText = "Rack Column Prefix"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 75)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(204, 25)
        Me.LayoutControlItem8.Text = "Rack Column Prefix"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10, Me.LayoutControlItem9})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 100)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(414, 54)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.Rdfalse
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(105, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(303, 30)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.RdTrue
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(105, 30)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem11.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem11.Control = Me.txtItemLimit
        Me.LayoutControlItem11.CustomizationFormText = "Item Limit"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 154)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(204, 25)
        Me.LayoutControlItem11.Text = "Item Limit"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(96, 20)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(204, 154)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(210, 25)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem4.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem4.Control = Me.txtRackingName
        Me.LayoutControlItem4.CustomizationFormText = "Racking Name"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 25)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(414, 25)
        Me.LayoutControlItem4.Text = "Racking Name"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem5.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem5.Control = Me.txtRackLevel
        Me.LayoutControlItem5.CustomizationFormText = "Rack Level"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(204, 50)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(210, 25)
        Me.LayoutControlItem5.Text = "Rack Level"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem6.Control = Me.txtRackCol
        Me.LayoutControlItem6.CustomizationFormText = "Rack Column"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(204, 75)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(210, 25)
        Me.LayoutControlItem6.Text = "Rack Column"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(96, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem12.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LayoutControlItem12.Control = Me.txtArea
        Me.LayoutControlItem12.CustomizationFormText = "Area"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(414, 25)
        Me.LayoutControlItem12.Text = "Area"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(96, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 228)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(214, 48)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'XtraFrmAddLocationCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 262)
        Me.Controls.Add(Me.XtraFrmAddLocationCodeConvertedLayout)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmAddLocationCode"
        Me.Text = ""
        CType(Me.txtLocationCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraFrmAddLocationCodeConvertedLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraFrmAddLocationCodeConvertedLayout.ResumeLayout(False)
        CType(Me.txtArea.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRackCol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRackLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRackingName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRackColPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRackLevelPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtLocationCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents XtraFrmAddLocationCodeConvertedLayout As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents TxtRackLevelPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtItemLimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Rdfalse As System.Windows.Forms.RadioButton
    Friend WithEvents RdTrue As System.Windows.Forms.RadioButton
    Friend WithEvents txtRackColPrefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtRackCol As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRackLevel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRackingName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtArea As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class

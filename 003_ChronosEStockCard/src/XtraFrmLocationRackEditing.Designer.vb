<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmLocationRackEditing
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
        Me.txtTotalBin = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlRacking = New DevExpress.XtraLayout.LayoutControl()
        Me.colorLoc = New DevExpress.XtraEditors.ColorEdit()
        Me.chkIgnoreDash = New DevExpress.XtraEditors.CheckEdit()
        Me.txtSerialNoLimit = New DevExpress.XtraEditors.TextEdit()
        Me.txtArea = New DevExpress.XtraEditors.TextEdit()
        Me.GroupCtrlRack = New System.Windows.Forms.GroupBox()
        Me.NmRackCol = New DevExpress.XtraEditors.SpinEdit()
        Me.txtrackName = New DevExpress.XtraEditors.TextEdit()
        Me.NmRackLevel = New DevExpress.XtraEditors.SpinEdit()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.txtItemLimit = New DevExpress.XtraEditors.TextEdit()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.txtprefixCol = New DevExpress.XtraEditors.TextEdit()
        Me.txtPreFixLevel = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycSerialNoLimit = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycIgnoreDash = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lycColorPick = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.txtTotalBin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlRacking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlRacking.SuspendLayout()
        CType(Me.colorLoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIgnoreDash.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSerialNoLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtArea.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NmRackCol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtrackName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NmRackLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItemLimit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtprefixCol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPreFixLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycSerialNoLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycIgnoreDash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lycColorPick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTotalBin
        '
        Me.txtTotalBin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalBin.Location = New System.Drawing.Point(814, 382)
        Me.txtTotalBin.Name = "txtTotalBin"
        Me.txtTotalBin.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtTotalBin.Properties.Appearance.Options.UseBackColor = True
        Me.txtTotalBin.Properties.ReadOnly = True
        Me.txtTotalBin.Size = New System.Drawing.Size(89, 20)
        Me.txtTotalBin.StyleController = Me.LayoutControlRacking
        Me.txtTotalBin.TabIndex = 10
        '
        'LayoutControlRacking
        '
        Me.LayoutControlRacking.Appearance.Control.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LayoutControlRacking.Appearance.Control.Options.UseBackColor = True
        Me.LayoutControlRacking.Appearance.DisabledLayoutGroupCaption.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlRacking.Appearance.DisabledLayoutGroupCaption.Options.UseForeColor = True
        Me.LayoutControlRacking.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.SystemColors.GrayText
        Me.LayoutControlRacking.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControlRacking.Controls.Add(Me.colorLoc)
        Me.LayoutControlRacking.Controls.Add(Me.chkIgnoreDash)
        Me.LayoutControlRacking.Controls.Add(Me.txtSerialNoLimit)
        Me.LayoutControlRacking.Controls.Add(Me.txtArea)
        Me.LayoutControlRacking.Controls.Add(Me.GroupCtrlRack)
        Me.LayoutControlRacking.Controls.Add(Me.NmRackCol)
        Me.LayoutControlRacking.Controls.Add(Me.txtrackName)
        Me.LayoutControlRacking.Controls.Add(Me.NmRackLevel)
        Me.LayoutControlRacking.Controls.Add(Me.txtTotalBin)
        Me.LayoutControlRacking.Controls.Add(Me.cmdClose)
        Me.LayoutControlRacking.Controls.Add(Me.txtItemLimit)
        Me.LayoutControlRacking.Controls.Add(Me.cmdAccept)
        Me.LayoutControlRacking.Controls.Add(Me.txtprefixCol)
        Me.LayoutControlRacking.Controls.Add(Me.txtPreFixLevel)
        Me.LayoutControlRacking.Cursor = System.Windows.Forms.Cursors.Default
        Me.LayoutControlRacking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlRacking.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2})
        Me.LayoutControlRacking.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlRacking.LookAndFeel.SkinName = "Caramel"
        Me.LayoutControlRacking.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LayoutControlRacking.Name = "LayoutControlRacking"
        Me.LayoutControlRacking.Root = Me.LayoutControlGroup1
        Me.LayoutControlRacking.Size = New System.Drawing.Size(910, 528)
        Me.LayoutControlRacking.TabIndex = 0
        Me.LayoutControlRacking.Text = "LayoutControl1"
        '
        'colorLoc
        '
        Me.colorLoc.EditValue = System.Drawing.Color.Empty
        Me.colorLoc.Location = New System.Drawing.Point(752, 434)
        Me.colorLoc.Name = "colorLoc"
        Me.colorLoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.colorLoc.Properties.StoreColorAsInteger = True
        Me.colorLoc.Size = New System.Drawing.Size(148, 20)
        Me.colorLoc.StyleController = Me.LayoutControlRacking
        Me.colorLoc.TabIndex = 16
        '
        'chkIgnoreDash
        '
        Me.chkIgnoreDash.Location = New System.Drawing.Point(424, 465)
        Me.chkIgnoreDash.Name = "chkIgnoreDash"
        Me.chkIgnoreDash.Properties.Caption = "Ignore Barcode Input With Dash Character"
        Me.chkIgnoreDash.Size = New System.Drawing.Size(233, 18)
        Me.chkIgnoreDash.StyleController = Me.LayoutControlRacking
        Me.chkIgnoreDash.TabIndex = 15
        '
        'txtSerialNoLimit
        '
        Me.txtSerialNoLimit.Location = New System.Drawing.Point(95, 465)
        Me.txtSerialNoLimit.Name = "txtSerialNoLimit"
        Me.txtSerialNoLimit.Size = New System.Drawing.Size(318, 20)
        Me.txtSerialNoLimit.StyleController = Me.LayoutControlRacking
        Me.txtSerialNoLimit.TabIndex = 14
        '
        'txtArea
        '
        Me.txtArea.Location = New System.Drawing.Point(507, 434)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Properties.ReadOnly = True
        Me.txtArea.Size = New System.Drawing.Size(150, 20)
        Me.txtArea.StyleController = Me.LayoutControlRacking
        Me.txtArea.TabIndex = 2
        '
        'GroupCtrlRack
        '
        Me.GroupCtrlRack.BackColor = System.Drawing.Color.Transparent
        Me.GroupCtrlRack.Location = New System.Drawing.Point(8, 71)
        Me.GroupCtrlRack.Name = "GroupCtrlRack"
        Me.GroupCtrlRack.Size = New System.Drawing.Size(672, 300)
        Me.GroupCtrlRack.TabIndex = 13
        Me.GroupCtrlRack.TabStop = False
        Me.GroupCtrlRack.Text = "RACKING"
        '
        'NmRackCol
        '
        Me.NmRackCol.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NmRackCol.Location = New System.Drawing.Point(193, 382)
        Me.NmRackCol.Name = "NmRackCol"
        Me.NmRackCol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NmRackCol.Properties.IsFloatValue = False
        Me.NmRackCol.Properties.Mask.EditMask = "N00"
        Me.NmRackCol.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NmRackCol.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NmRackCol.Size = New System.Drawing.Size(80, 20)
        Me.NmRackCol.StyleController = Me.LayoutControlRacking
        Me.NmRackCol.TabIndex = 11
        '
        'txtrackName
        '
        Me.txtrackName.Location = New System.Drawing.Point(99, 33)
        Me.txtrackName.Name = "txtrackName"
        Me.txtrackName.Size = New System.Drawing.Size(797, 20)
        Me.txtrackName.StyleController = Me.LayoutControlRacking
        Me.txtrackName.TabIndex = 1
        '
        'NmRackLevel
        '
        Me.NmRackLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NmRackLevel.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NmRackLevel.Location = New System.Drawing.Point(848, 71)
        Me.NmRackLevel.Name = "NmRackLevel"
        Me.NmRackLevel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.NmRackLevel.Properties.IsFloatValue = False
        Me.NmRackLevel.Properties.Mask.EditMask = "N00"
        Me.NmRackLevel.Properties.MaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NmRackLevel.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NmRackLevel.Size = New System.Drawing.Size(55, 20)
        Me.NmRackLevel.StyleController = Me.LayoutControlRacking
        Me.NmRackLevel.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(814, 499)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 22)
        Me.cmdClose.StyleController = Me.LayoutControlRacking
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "CLOSE"
        '
        'txtItemLimit
        '
        Me.txtItemLimit.Location = New System.Drawing.Point(95, 434)
        Me.txtItemLimit.Name = "txtItemLimit"
        Me.txtItemLimit.Size = New System.Drawing.Size(317, 20)
        Me.txtItemLimit.StyleController = Me.LayoutControlRacking
        Me.txtItemLimit.TabIndex = 1
        '
        'cmdAccept
        '
        Me.cmdAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAccept.Location = New System.Drawing.Point(689, 499)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(114, 22)
        Me.cmdAccept.StyleController = Me.LayoutControlRacking
        Me.cmdAccept.TabIndex = 2
        Me.cmdAccept.Text = "OK"
        '
        'txtprefixCol
        '
        Me.txtprefixCol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtprefixCol.Location = New System.Drawing.Point(92, 382)
        Me.txtprefixCol.Name = "txtprefixCol"
        Me.txtprefixCol.Size = New System.Drawing.Size(90, 20)
        Me.txtprefixCol.StyleController = Me.LayoutControlRacking
        Me.txtprefixCol.TabIndex = 7
        '
        'txtPreFixLevel
        '
        Me.txtPreFixLevel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPreFixLevel.Location = New System.Drawing.Point(775, 71)
        Me.txtPreFixLevel.Name = "txtPreFixLevel"
        Me.txtPreFixLevel.Size = New System.Drawing.Size(62, 20)
        Me.txtPreFixLevel.StyleController = Me.LayoutControlRacking
        Me.txtPreFixLevel.TabIndex = 4
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(162, 441)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(162, 33)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlGroup2, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.EmptySpaceItem3, Me.EmptySpaceItem1, Me.LayoutControlItem1, Me.EmptySpaceItem4, Me.LayoutControlItem10, Me.LayoutControlGroup4, Me.EmptySpaceItem2, Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(910, 528)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdClose
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(806, 491)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(100, 33)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdAccept
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(681, 491)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(125, 33)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.EmptySpaceItem6, Me.LayoutControlItem12, Me.lycSerialNoLimit, Me.lycIgnoreDash, Me.lycColorPick})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 405)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(906, 86)
        Me.LayoutControlGroup2.Text = "STORE/LOCATION VIEW LIMIT"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtItemLimit
        Me.LayoutControlItem3.CustomizationFormText = "Location Item Limit"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(412, 31)
        Me.LayoutControlItem3.Text = "Location Item Limit : "
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(79, 13)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(657, 31)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(243, 31)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem6"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtArea
        Me.LayoutControlItem12.CustomizationFormText = "Location Area"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(412, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(245, 31)
        Me.LayoutControlItem12.Text = "Location Area :"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(79, 13)
        '
        'lycSerialNoLimit
        '
        Me.lycSerialNoLimit.Control = Me.txtSerialNoLimit
        Me.lycSerialNoLimit.CustomizationFormText = "Location Serial No. Limit"
        Me.lycSerialNoLimit.Location = New System.Drawing.Point(0, 31)
        Me.lycSerialNoLimit.Name = "lycSerialNoLimit"
        Me.lycSerialNoLimit.Size = New System.Drawing.Size(413, 31)
        Me.lycSerialNoLimit.Text = "Location S/N Limit :"
        Me.lycSerialNoLimit.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycSerialNoLimit.TextSize = New System.Drawing.Size(79, 13)
        '
        'lycIgnoreDash
        '
        Me.lycIgnoreDash.Control = Me.chkIgnoreDash
        Me.lycIgnoreDash.CustomizationFormText = "lycIgnoreDash"
        Me.lycIgnoreDash.Location = New System.Drawing.Point(413, 31)
        Me.lycIgnoreDash.Name = "lycIgnoreDash"
        Me.lycIgnoreDash.Size = New System.Drawing.Size(244, 31)
        Me.lycIgnoreDash.Text = "lycIgnoreDash"
        Me.lycIgnoreDash.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycIgnoreDash.TextSize = New System.Drawing.Size(0, 0)
        Me.lycIgnoreDash.TextToControlDistance = 0
        Me.lycIgnoreDash.TextVisible = False
        '
        'lycColorPick
        '
        Me.lycColorPick.Control = Me.colorLoc
        Me.lycColorPick.CustomizationFormText = "Color Pick *"
        Me.lycColorPick.Location = New System.Drawing.Point(657, 0)
        Me.lycColorPick.Name = "lycColorPick"
        Me.lycColorPick.Size = New System.Drawing.Size(243, 31)
        Me.lycColorPick.Text = "Color Pick :"
        Me.lycColorPick.TextLocation = DevExpress.Utils.Locations.Left
        Me.lycColorPick.TextSize = New System.Drawing.Size(79, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtprefixCol
        Me.LayoutControlItem8.CustomizationFormText = "COL Pre-fix Symbol"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 374)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(185, 31)
        Me.LayoutControlItem8.Text = "COL Pre-fix Symbol"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(79, 13)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtTotalBin
        Me.LayoutControlItem9.CustomizationFormText = "Total Location"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(722, 374)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(184, 31)
        Me.LayoutControlItem9.Text = "Total Location"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(79, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(276, 374)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(446, 31)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(683, 141)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(223, 233)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtPreFixLevel
        Me.LayoutControlItem1.CustomizationFormText = "ROW Pre-fix Symbol"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(683, 63)
        Me.LayoutControlItem1.MinSize = New System.Drawing.Size(145, 31)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(157, 31)
        Me.LayoutControlItem1.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem1.Text = "ROW Pre-fix Symbol"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(79, 13)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(683, 94)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(223, 47)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.NmRackLevel
        Me.LayoutControlItem10.CustomizationFormText = "ROW Total"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(840, 63)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(66, 31)
        Me.LayoutControlItem10.Text = "ROW Total"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(906, 63)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(898, 55)
        Me.LayoutControlGroup5.Text = "SELECTED RACKING"
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.txtrackName
        Me.LayoutControlItem13.CustomizationFormText = "Racking Code"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(892, 31)
        Me.LayoutControlItem13.Text = "Racking Code :"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(79, 13)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 491)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(681, 33)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.NmRackCol
        Me.LayoutControlItem14.CustomizationFormText = "COL Total"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(185, 374)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(91, 31)
        Me.LayoutControlItem14.Text = "COL Total"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.GroupCtrlRack
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 63)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(683, 311)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtPreFixLevel
        Me.LayoutControlItem11.CustomizationFormText = "Pre-fix Level "
        Me.LayoutControlItem11.Location = New System.Drawing.Point(409, 31)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(204, 31)
        Me.LayoutControlItem11.Text = "Pre-fix Level :"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(79, 20)
        '
        'XtraFrmLocationRackEditing
        '
        Me.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 528)
        Me.Controls.Add(Me.LayoutControlRacking)
        Me.DoubleBuffered = True
        Me.LookAndFeel.SkinName = "Caramel"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmLocationRackEditing"
        Me.Text = "LOCATION RACKING EDITING"
        CType(Me.txtTotalBin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlRacking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlRacking.ResumeLayout(False)
        CType(Me.colorLoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIgnoreDash.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSerialNoLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtArea.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NmRackCol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtrackName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NmRackLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItemLimit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtprefixCol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPreFixLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycSerialNoLimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycIgnoreDash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lycColorPick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtrackName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NmRackLevel As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtPreFixLevel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtprefixCol As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTotalBin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtItemLimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlRacking As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents NmRackCol As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupCtrlRack As System.Windows.Forms.GroupBox
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents txtArea As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtSerialNoLimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycSerialNoLimit As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIgnoreDash As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lycIgnoreDash As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colorLoc As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents lycColorPick As DevExpress.XtraLayout.LayoutControlItem
End Class

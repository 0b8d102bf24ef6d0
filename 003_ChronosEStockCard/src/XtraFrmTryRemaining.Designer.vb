<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmTryRemaining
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmTryRemaining))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.cmdActivate = New DevExpress.XtraEditors.SimpleButton
        Me.cmdHelp = New DevExpress.XtraEditors.SimpleButton
        Me.cmdBuy = New DevExpress.XtraEditors.SimpleButton
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdTry = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.lblDay = New DevExpress.XtraEditors.LabelControl
        Me.lblExpired = New DevExpress.XtraEditors.LabelControl
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.SteelBlue
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.cmdActivate)
        Me.PanelControl1.Controls.Add(Me.cmdHelp)
        Me.PanelControl1.Controls.Add(Me.cmdBuy)
        Me.PanelControl1.Controls.Add(Me.cmdCancel)
        Me.PanelControl1.Controls.Add(Me.cmdTry)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 376)
        Me.PanelControl1.LookAndFeel.SkinName = "Blue"
        Me.PanelControl1.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.PanelControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(641, 42)
        Me.PanelControl1.TabIndex = 4
        '
        'cmdActivate
        '
        Me.cmdActivate.Location = New System.Drawing.Point(12, 10)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(152, 23)
        Me.cmdActivate.TabIndex = 2
        Me.cmdActivate.Text = "Register and Activate"
        '
        'cmdHelp
        '
        Me.cmdHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.Location = New System.Drawing.Point(167, 11)
        Me.cmdHelp.LookAndFeel.SkinName = "Money Twins"
        Me.cmdHelp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(90, 22)
        Me.cmdHelp.TabIndex = 0
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.Visible = False
        '
        'cmdBuy
        '
        Me.cmdBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBuy.Image = CType(resources.GetObject("cmdBuy.Image"), System.Drawing.Image)
        Me.cmdBuy.Location = New System.Drawing.Point(263, 11)
        Me.cmdBuy.LookAndFeel.SkinName = "Money Twins"
        Me.cmdBuy.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBuy.Name = "cmdBuy"
        Me.cmdBuy.Size = New System.Drawing.Size(90, 22)
        Me.cmdBuy.TabIndex = 1
        Me.cmdBuy.Text = "Purchase"
        Me.cmdBuy.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(539, 9)
        Me.cmdCancel.LookAndFeel.SkinName = "Money Twins"
        Me.cmdCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 22)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Un-Try"
        '
        'cmdTry
        '
        Me.cmdTry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdTry.Location = New System.Drawing.Point(443, 9)
        Me.cmdTry.LookAndFeel.SkinName = "Money Twins"
        Me.cmdTry.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdTry.Name = "cmdTry"
        Me.cmdTry.Size = New System.Drawing.Size(90, 22)
        Me.cmdTry.TabIndex = 3
        Me.cmdTry.Text = "Try"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelControl4.Appearance.BackColor2 = System.Drawing.Color.White
        Me.LabelControl4.Appearance.Options.UseBackColor = True
        Me.LabelControl4.Appearance.Options.UseTextOptions = True
        Me.LabelControl4.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelControl4.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl4.LookAndFeel.SkinName = "Blue"
        Me.LabelControl4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.LabelControl4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(131, 376)
        Me.LabelControl4.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl2.Appearance.Image = CType(resources.GetObject("LabelControl2.Appearance.Image"), System.Drawing.Image)
        Me.LabelControl2.Appearance.Options.UseBackColor = True
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Appearance.Options.UseImage = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.LabelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControl2.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.LabelControl2.LineLocation = DevExpress.XtraEditors.LineLocation.Top
        Me.LabelControl2.LineVisible = True
        Me.LabelControl2.Location = New System.Drawing.Point(131, 0)
        Me.LabelControl2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(510, 53)
        Me.LabelControl2.TabIndex = 1
        Me.LabelControl2.Text = "Enterprise Stock Card"
        '
        'lblDay
        '
        Me.lblDay.Appearance.BackColor = System.Drawing.Color.SteelBlue
        Me.lblDay.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDay.Appearance.ForeColor = System.Drawing.Color.White
        Me.lblDay.Appearance.Image = CType(resources.GetObject("lblDay.Appearance.Image"), System.Drawing.Image)
        Me.lblDay.Appearance.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblDay.Appearance.Options.UseBackColor = True
        Me.lblDay.Appearance.Options.UseFont = True
        Me.lblDay.Appearance.Options.UseForeColor = True
        Me.lblDay.Appearance.Options.UseImage = True
        Me.lblDay.Appearance.Options.UseTextOptions = True
        Me.lblDay.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblDay.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblDay.AutoEllipsis = True
        Me.lblDay.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDay.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDay.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lblDay.Location = New System.Drawing.Point(131, 53)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(510, 56)
        Me.lblDay.TabIndex = 2
        Me.lblDay.Text = "1 of 30 remaining days"
        '
        'lblExpired
        '
        Me.lblExpired.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblExpired.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpired.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblExpired.Appearance.Options.UseBackColor = True
        Me.lblExpired.Appearance.Options.UseFont = True
        Me.lblExpired.Appearance.Options.UseForeColor = True
        Me.lblExpired.Appearance.Options.UseTextOptions = True
        Me.lblExpired.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblExpired.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblExpired.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.lblExpired.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblExpired.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblExpired.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblExpired.Location = New System.Drawing.Point(131, 109)
        Me.lblExpired.Name = "lblExpired"
        Me.lblExpired.Size = New System.Drawing.Size(510, 267)
        Me.lblExpired.TabIndex = 3
        Me.lblExpired.Text = resources.GetString("lblExpired.Text")
        '
        'XtraFrmTryRemaining
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 418)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblExpired)
        Me.Controls.Add(Me.lblDay)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl4)
        Me.Controls.Add(Me.PanelControl1)
        Me.LookAndFeel.SkinName = "Blue"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmTryRemaining"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "XtraFrmTryRemaining"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cmdBuy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdTry As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHelp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDay As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblExpired As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdActivate As DevExpress.XtraEditors.SimpleButton
End Class

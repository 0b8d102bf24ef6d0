<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmUpgrade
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmUpgrade))
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cmdActivate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBuy = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.Image = CType(resources.GetObject("lblTitle.Appearance.Image"), System.Drawing.Image)
        Me.lblTitle.Appearance.Options.UseBackColor = True
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseImage = True
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblTitle.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lblTitle.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblTitle.LineVisible = True
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(360, 36)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "  Activation of ""Padang & Pasir"""
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(31, 59)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(299, 156)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = resources.GetString("LabelControl1.Text")
        '
        'cmdActivate
        '
        Me.cmdActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdActivate.Image = CType(resources.GetObject("cmdActivate.Image"), System.Drawing.Image)
        Me.cmdActivate.Location = New System.Drawing.Point(46, 248)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(88, 22)
        Me.cmdActivate.TabIndex = 16
        Me.cmdActivate.Text = "Activate"
        '
        'cmdBuy
        '
        Me.cmdBuy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdBuy.Image = CType(resources.GetObject("cmdBuy.Image"), System.Drawing.Image)
        Me.cmdBuy.Location = New System.Drawing.Point(140, 248)
        Me.cmdBuy.LookAndFeel.SkinName = "Blue"
        Me.cmdBuy.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBuy.Name = "cmdBuy"
        Me.cmdBuy.Size = New System.Drawing.Size(76, 22)
        Me.cmdBuy.TabIndex = 17
        Me.cmdBuy.Text = "&Buy"
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(224, 248)
        Me.cmdCancel.LookAndFeel.SkinName = "Black"
        Me.cmdCancel.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(76, 22)
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Cancel"
        '
        'XtraFrmUpgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 293)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.cmdBuy)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmUpgrade"
        Me.Text = "Product Activation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdActivate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBuy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
End Class

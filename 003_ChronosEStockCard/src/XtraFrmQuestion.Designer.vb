<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmQuestion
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
        Me.cmdUpgrade = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdLater = New DevExpress.XtraEditors.SimpleButton()
        Me.lblRemark = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'cmdUpgrade
        '
        Me.cmdUpgrade.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.cmdUpgrade.Location = New System.Drawing.Point(67, 57)
        Me.cmdUpgrade.LookAndFeel.SkinName = "Money Twins"
        Me.cmdUpgrade.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdUpgrade.Name = "cmdUpgrade"
        Me.cmdUpgrade.Size = New System.Drawing.Size(76, 22)
        Me.cmdUpgrade.TabIndex = 16
        Me.cmdUpgrade.Text = "Upgrade"
        '
        'cmdLater
        '
        Me.cmdLater.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.cmdLater.Location = New System.Drawing.Point(149, 57)
        Me.cmdLater.LookAndFeel.SkinName = "Money Twins"
        Me.cmdLater.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdLater.Name = "cmdLater"
        Me.cmdLater.Size = New System.Drawing.Size(76, 22)
        Me.cmdLater.TabIndex = 17
        Me.cmdLater.Text = "Later"
        '
        'lblRemark
        '
        Me.lblRemark.Appearance.BackColor = System.Drawing.Color.PeachPuff
        Me.lblRemark.Appearance.BorderColor = System.Drawing.Color.Black
        Me.lblRemark.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblRemark.Appearance.Image = My.Resources.Resources.help_32
        Me.lblRemark.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRemark.Appearance.Options.UseBackColor = True
        Me.lblRemark.Appearance.Options.UseBorderColor = True
        Me.lblRemark.Appearance.Options.UseFont = True
        Me.lblRemark.Appearance.Options.UseForeColor = True
        Me.lblRemark.Appearance.Options.UseImage = True
        Me.lblRemark.Appearance.Options.UseTextOptions = True
        Me.lblRemark.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblRemark.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lblRemark.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblRemark.Location = New System.Drawing.Point(12, 3)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(276, 48)
        Me.lblRemark.TabIndex = 18
        Me.lblRemark.Text = "**All customer exceed the allowed limit of  number items or number of users, contin" & _
            "ue to the upgrade form to increase the number of item limit."
        '
        'XtraFrmQuestion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 82)
        Me.Controls.Add(Me.lblRemark)
        Me.Controls.Add(Me.cmdLater)
        Me.Controls.Add(Me.cmdUpgrade)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmQuestion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upgrade"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdUpgrade As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLater As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblRemark As DevExpress.XtraEditors.LabelControl
End Class

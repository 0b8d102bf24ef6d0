<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClsLocationTree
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
    Me.tvLocation = New System.Windows.Forms.TreeView
    Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
    Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
    Me.lblStatus = New DevExpress.XtraEditors.LabelControl
    Me.SuspendLayout()
    '
    'tvLocation
    '
    Me.tvLocation.Indent = 15
    Me.tvLocation.Location = New System.Drawing.Point(12, 39)
    Me.tvLocation.Name = "tvLocation"
    Me.tvLocation.Size = New System.Drawing.Size(311, 294)
    Me.tvLocation.TabIndex = 0
    '
    'cmdClose
    '
    Me.cmdClose.Location = New System.Drawing.Point(247, 339)
    Me.cmdClose.Name = "cmdClose"
    Me.cmdClose.Size = New System.Drawing.Size(75, 23)
    Me.cmdClose.TabIndex = 2
    Me.cmdClose.Text = "ปิด"
    '
    'cmdAccept
    '
    Me.cmdAccept.Location = New System.Drawing.Point(166, 339)
    Me.cmdAccept.Name = "cmdAccept"
    Me.cmdAccept.Size = New System.Drawing.Size(75, 23)
    Me.cmdAccept.TabIndex = 1
    Me.cmdAccept.Text = "ตกลง"
    '
    'lblStatus
    '
    Me.lblStatus.Appearance.ForeColor = System.Drawing.Color.Red
    Me.lblStatus.Appearance.Options.UseForeColor = True
    Me.lblStatus.Location = New System.Drawing.Point(12, 12)
    Me.lblStatus.Name = "lblStatus"
    Me.lblStatus.Size = New System.Drawing.Size(0, 13)
    Me.lblStatus.TabIndex = 3
    '
    'ClsLocationTree
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(334, 365)
    Me.Controls.Add(Me.lblStatus)
    Me.Controls.Add(Me.cmdAccept)
    Me.Controls.Add(Me.cmdClose)
    Me.Controls.Add(Me.tvLocation)
    Me.Name = "ClsLocationTree"
    Me.Text = "เลือก : สถานที่ทำงาน"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents tvLocation As System.Windows.Forms.TreeView
  Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl
End Class

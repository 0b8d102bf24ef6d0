<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XtraFrmSampleDatabaseContainer
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ctrlInstallSample = New Chronos.EStockCard.XtraUserCtrlSampleDBInstall()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'ctrlInstallSample
        '
        Me.ctrlInstallSample.Location = New System.Drawing.Point(1, 0)
        Me.ctrlInstallSample.Name = "ctrlInstallSample"
        Me.ctrlInstallSample.Size = New System.Drawing.Size(703, 390)
        Me.ctrlInstallSample.TabIndex = 0
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(617, 396)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Close"
        '
        'XtraFrmSampleDatabaseContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 431)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.ctrlInstallSample)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "XtraFrmSampleDatabaseContainer"
        Me.Text = "Sample Database Installation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ctrlInstallSample As Chronos.EStockCard.XtraUserCtrlSampleDBInstall
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
End Class

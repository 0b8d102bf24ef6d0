<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmSPPrintOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmSPPrintOptions))
        Me.cmdPrintList = New DevExpress.XtraEditors.SimpleButton
        Me.cmdPrintBarCode = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.SuspendLayout()
        '
        'cmdPrintList
        '
        Me.cmdPrintList.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintList.Appearance.Options.UseFont = True
        Me.cmdPrintList.Image = CType(resources.GetObject("cmdPrintList.Image"), System.Drawing.Image)
        Me.cmdPrintList.Location = New System.Drawing.Point(30, 23)
        Me.cmdPrintList.Name = "cmdPrintList"
        Me.cmdPrintList.Size = New System.Drawing.Size(234, 49)
        Me.cmdPrintList.TabIndex = 0
        Me.cmdPrintList.Text = "Print Grid"
        '
        'cmdPrintBarCode
        '
        Me.cmdPrintBarCode.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintBarCode.Appearance.Options.UseFont = True
        Me.cmdPrintBarCode.Image = CType(resources.GetObject("cmdPrintBarCode.Image"), System.Drawing.Image)
        Me.cmdPrintBarCode.Location = New System.Drawing.Point(30, 87)
        Me.cmdPrintBarCode.Name = "cmdPrintBarCode"
        Me.cmdPrintBarCode.Size = New System.Drawing.Size(234, 48)
        Me.cmdPrintBarCode.TabIndex = 1
        Me.cmdPrintBarCode.Text = "Print Bar Code"
        '
        'cmdClose
        '
        Me.cmdClose.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Appearance.Options.UseFont = True
        Me.cmdClose.Location = New System.Drawing.Point(30, 153)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(234, 45)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "Close"
        '
        'XtraFrmSPPrintOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 223)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrintBarCode)
        Me.Controls.Add(Me.cmdPrintList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "XtraFrmSPPrintOptions"
        Me.Text = "Printing Option"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdPrintList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPrintBarCode As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton

End Class

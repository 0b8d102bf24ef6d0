<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmChooseProductEdition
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
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        Me.ctrlproductedition = New Chronos.EStockCard.XtraUserCtrlProductEdition()
        Me.SuspendLayout()
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(407, 227)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(75, 23)
        Me.cmdAccept.TabIndex = 15
        Me.cmdAccept.Text = "&Accept"
        '
        'ctrlproductedition
        '
        Me.ctrlproductedition.Location = New System.Drawing.Point(0, -1)
        Me.ctrlproductedition.Name = "ctrlproductedition"
        Me.ctrlproductedition.Size = New System.Drawing.Size(493, 232)
        Me.ctrlproductedition.TabIndex = 16
        '
        'XtraFrmChooseProductEdition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(494, 262)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.ctrlproductedition)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "XtraFrmChooseProductEdition"
        Me.Text = "Choose your Product Edition"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctrlproductedition As XtraUserCtrlProductEdition
End Class

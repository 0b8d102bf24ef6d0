<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsGeneralMessageBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(clsGeneralMessageBox))
        Me.lblMessage = New DevExpress.XtraEditors.LabelControl()
        Me.cmdActivate = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdFreeEdition = New DevExpress.XtraEditors.SimpleButton()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(61, 21)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(547, 104)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = resources.GetString("lblMessage.Text")
        '
        'cmdActivate
        '
        Me.cmdActivate.Location = New System.Drawing.Point(212, 149)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(75, 23)
        Me.cmdActivate.TabIndex = 1
        Me.cmdActivate.Text = "&Activate"
        '
        'cmdFreeEdition
        '
        Me.cmdFreeEdition.Location = New System.Drawing.Point(305, 149)
        Me.cmdFreeEdition.Name = "cmdFreeEdition"
        Me.cmdFreeEdition.Size = New System.Drawing.Size(75, 23)
        Me.cmdFreeEdition.TabIndex = 2
        Me.cmdFreeEdition.Text = "&Free Edition"
        'SetSkins
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Coffee"
        '
        'clsGeneralMessagBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 184)
        Me.Controls.Add(Me.cmdFreeEdition)
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.lblMessage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "clsGeneralMessageBox"
        Me.Text = "Chronos eStockCard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessage As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdActivate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdFreeEdition As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
End Class

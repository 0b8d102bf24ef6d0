<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClsRenameLocationTab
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
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.txtOldLocationTabName = New DevExpress.XtraEditors.TextEdit
        Me.txtNewLocationTabName = New DevExpress.XtraEditors.TextEdit
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtOldLocationTabName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewLocationTabName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(17, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(114, 13)
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Old location tab name"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(12, 62)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(119, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "New location tab name"
        '
        'txtOldLocationTabName
        '
        Me.txtOldLocationTabName.Location = New System.Drawing.Point(137, 27)
        Me.txtOldLocationTabName.Name = "txtOldLocationTabName"
        Me.txtOldLocationTabName.Properties.ReadOnly = True
        Me.txtOldLocationTabName.Size = New System.Drawing.Size(169, 20)
        Me.txtOldLocationTabName.TabIndex = 1
        '
        'txtNewLocationTabName
        '
        Me.txtNewLocationTabName.Location = New System.Drawing.Point(137, 59)
        Me.txtNewLocationTabName.Name = "txtNewLocationTabName"
        Me.txtNewLocationTabName.Size = New System.Drawing.Size(169, 20)
        Me.txtNewLocationTabName.TabIndex = 3
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(231, 98)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(150, 98)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(75, 23)
        Me.cmdAccept.TabIndex = 4
        Me.cmdAccept.Text = "Accept"
        '
        'ClsRenameLocationTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 132)
        Me.Controls.Add(Me.cmdAccept)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtNewLocationTabName)
        Me.Controls.Add(Me.txtOldLocationTabName)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ClsRenameLocationTab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rename location tab"
        CType(Me.txtOldLocationTabName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewLocationTabName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtOldLocationTabName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNewLocationTabName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
End Class

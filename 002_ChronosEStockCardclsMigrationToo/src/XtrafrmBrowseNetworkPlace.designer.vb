<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtrafrmBrowseNetworkPlace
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
        Me.cmdSelect = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.tvNetWorkPlace = New System.Windows.Forms.TreeView()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblCurrentWkstn = New DevExpress.XtraEditors.LabelControl()
        Me.lblInfo = New DevExpress.XtraEditors.LabelControl()
        Me.SuspendLayout()
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(304, 37)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(80, 23)
        Me.cmdSelect.TabIndex = 4
        Me.cmdSelect.Text = "Select"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(304, 66)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(81, 23)
        Me.cmdCancel.TabIndex = 5
        Me.cmdCancel.Text = "Cancel"
        '
        'tvNetWorkPlace
        '
        Me.tvNetWorkPlace.Location = New System.Drawing.Point(12, 37)
        Me.tvNetWorkPlace.Name = "tvNetWorkPlace"
        Me.tvNetWorkPlace.Size = New System.Drawing.Size(286, 177)
        Me.tvNetWorkPlace.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 18)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "My Network Places"
        '
        'lblCurrentWkstn
        '
        Me.lblCurrentWkstn.Location = New System.Drawing.Point(12, 230)
        Me.lblCurrentWkstn.Name = "lblCurrentWkstn"
        Me.lblCurrentWkstn.Size = New System.Drawing.Size(91, 13)
        Me.lblCurrentWkstn.TabIndex = 8
        Me.lblCurrentWkstn.Text = "Current Computer:"
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 220)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(0, 13)
        Me.lblInfo.TabIndex = 9
        '
        'XtrafrmBrowseNetworkPlace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 255)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblCurrentWkstn)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.tvNetWorkPlace)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSelect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "XtrafrmBrowseNetworkPlace"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Choose PC with SQL Server Installed"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSelect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tvNetWorkPlace As System.Windows.Forms.TreeView
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCurrentWkstn As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblInfo As DevExpress.XtraEditors.LabelControl
End Class

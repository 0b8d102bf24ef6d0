<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlLocationMap
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        XtraTabCtrlLocation = New DevExpress.XtraTab.XtraTabControl
        CType(XtraTabCtrlLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabCtrlLocation
        '
        XtraTabCtrlLocation.Dock = System.Windows.Forms.DockStyle.Fill
        XtraTabCtrlLocation.Location = New System.Drawing.Point(0, 0)
        XtraTabCtrlLocation.Name = "XtraTabCtrlLocation"
        XtraTabCtrlLocation.PaintStyleName = "Office2003"
        XtraTabCtrlLocation.Size = New System.Drawing.Size(749, 468)
        XtraTabCtrlLocation.TabIndex = 0
        XtraTabCtrlLocation.Text = "XtraTabCtrlLocation"
        '
        'XtraUserCtrlLocationMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(XtraTabCtrlLocation)
        Me.Name = "XtraUserCtrlLocationMap"
        Me.Size = New System.Drawing.Size(749, 468)
        CType(XtraTabCtrlLocation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabCtrlLocation As DevExpress.XtraTab.XtraTabControl

End Class

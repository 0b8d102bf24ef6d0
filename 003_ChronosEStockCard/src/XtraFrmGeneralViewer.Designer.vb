<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmGeneralViewer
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
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.CtrlXtraUserCtrlGeneralViewer = New Chronos.EStockCard.XtraUserCtrlGeneralViewer()
        Me.SuspendLayout()
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Office 2003"
        '
        'CtrlXtraUserCtrlGeneralViewer
        '
        Me.CtrlXtraUserCtrlGeneralViewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtrlXtraUserCtrlGeneralViewer.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.CtrlXtraUserCtrlGeneralViewer.Appearance.BackColor2 = System.Drawing.Color.White
        Me.CtrlXtraUserCtrlGeneralViewer.Appearance.BorderColor = System.Drawing.Color.AliceBlue
        Me.CtrlXtraUserCtrlGeneralViewer.Appearance.Options.UseBackColor = True
        Me.CtrlXtraUserCtrlGeneralViewer.Appearance.Options.UseBorderColor = True
        Me.CtrlXtraUserCtrlGeneralViewer.Location = New System.Drawing.Point(3, 2)
        Me.CtrlXtraUserCtrlGeneralViewer.LookAndFeel.SkinName = "Office 2007 Black"
        Me.CtrlXtraUserCtrlGeneralViewer.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Flat
        Me.CtrlXtraUserCtrlGeneralViewer.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CtrlXtraUserCtrlGeneralViewer.Name = "CtrlXtraUserCtrlGeneralViewer"
        Me.CtrlXtraUserCtrlGeneralViewer.Size = New System.Drawing.Size(986, 566)
        Me.CtrlXtraUserCtrlGeneralViewer.TabIndex = 0
        Me.CtrlXtraUserCtrlGeneralViewer.TableName = Nothing
        '
        'XtraFrmGeneralViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 566)
        Me.Controls.Add(Me.CtrlXtraUserCtrlGeneralViewer)
        Me.LookAndFeel.SkinName = "Office 2003"
        Me.Name = "XtraFrmGeneralViewer"
        Me.Text = "General Viewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents CtrlXtraUserCtrlGeneralViewer As XtraUserCtrlGeneralViewer
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlDataArchiveSet
    Inherits DevExpress.XtraEditors.XtraUserControl

    'XtraUserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlDataArchiveSet))
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.lblDatabaseSize = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl
        Me.SuspendLayout()
        '
        'LabelControl1
        '
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.LabelControl1.Location = New System.Drawing.Point(3, 84)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(542, 108)
        Me.LabelControl1.TabIndex = 19
        Me.LabelControl1.Text = resources.GetString("LabelControl1.Text")
        '
        'lblDatabaseSize
        '
        Me.lblDatabaseSize.Appearance.Options.UseTextOptions = True
        Me.lblDatabaseSize.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblDatabaseSize.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblDatabaseSize.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Style3D
        Me.lblDatabaseSize.Location = New System.Drawing.Point(168, 256)
        Me.lblDatabaseSize.Name = "lblDatabaseSize"
        Me.lblDatabaseSize.Size = New System.Drawing.Size(94, 23)
        Me.lblDatabaseSize.TabIndex = 20
        Me.lblDatabaseSize.Text = "Reading..."
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(13, 256)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(149, 23)
        Me.LabelControl2.TabIndex = 21
        Me.LabelControl2.Text = "Current Database Size (MB) :"
        '
        'lblBanner
        '
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.Appearance.Options.UseTextOptions = True
        Me.lblBanner.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblBanner.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.Location = New System.Drawing.Point(3, 3)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(545, 84)
        Me.lblBanner.TabIndex = 22
        Me.lblBanner.Text = "Step 1: Analyzing database size"
        '
        'XtraUserCtrlDataArchiveSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblBanner)
        Me.Controls.Add(Me.LabelControl2)
        Me.Controls.Add(Me.lblDatabaseSize)
        Me.Controls.Add(Me.LabelControl1)
        Me.Name = "XtraUserCtrlDataArchiveSet"
        Me.Size = New System.Drawing.Size(548, 328)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDatabaseSize As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl

End Class

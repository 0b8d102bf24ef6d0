<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlBackupNow
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlBackupNow))
        Me.GCBackupDirectory = New DevExpress.XtraEditors.GroupControl()
        Me.txtDestDirectory = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl()
        Me.BackupFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.GCBackupDirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GCBackupDirectory.SuspendLayout()
        CType(Me.txtDestDirectory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GCBackupDirectory
        '
        Me.GCBackupDirectory.Controls.Add(Me.txtDestDirectory)
        Me.GCBackupDirectory.Location = New System.Drawing.Point(3, 106)
        Me.GCBackupDirectory.Name = "GCBackupDirectory"
        Me.GCBackupDirectory.Size = New System.Drawing.Size(542, 195)
        Me.GCBackupDirectory.TabIndex = 8
        Me.GCBackupDirectory.Text = "Thư mục chứa bản sao"
        '
        'txtDestDirectory
        '
        Me.txtDestDirectory.EditValue = ""
        Me.txtDestDirectory.Location = New System.Drawing.Point(5, 37)
        Me.txtDestDirectory.Name = "txtDestDirectory"
        Me.txtDestDirectory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, CType(2, DevExpress.XtraEditors.ImageLocation), Nothing)})
        Me.txtDestDirectory.Size = New System.Drawing.Size(512, 20)
        Me.txtDestDirectory.TabIndex = 0
        '
        'lblBanner
        '
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.AutoSizeMode = CType(1, DevExpress.XtraEditors.LabelAutoSizeMode)
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.Location = New System.Drawing.Point(3, 3)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(545, 100)
        Me.lblBanner.TabIndex = 9
        Me.lblBanner.Text = resources.GetString("lblBanner.Text")
        '
        'XtraUserCtrlBackupNow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblBanner)
        Me.Controls.Add(Me.GCBackupDirectory)
        Me.Name = "XtraUserCtrlBackupNow"
        Me.Size = New System.Drawing.Size(548, 307)
        CType(Me.GCBackupDirectory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GCBackupDirectory.ResumeLayout(False)
        CType(Me.txtDestDirectory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GCBackupDirectory As DevExpress.XtraEditors.GroupControl
    Friend WithEvents txtDestDirectory As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BackupFolderDialog As System.Windows.Forms.FolderBrowserDialog

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlRestoreDatabase
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim backupGlyphOptions1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlRestoreDatabase))
        Me.GCBackupFileList = New DevExpress.XtraEditors.GroupControl
        Me.lblBackupPlan = New DevExpress.XtraEditors.LabelControl
        Me.lblBackupDir = New DevExpress.XtraEditors.LabelControl
        Me.txtBackupDirectory = New DevExpress.XtraEditors.ButtonEdit
        Me.lvFileBackup = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.BackupFolderDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl
        CType(Me.GCBackupFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GCBackupFileList.SuspendLayout()
        CType(Me.txtBackupDirectory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GCBackupFileList
        '
        Me.GCBackupFileList.Controls.Add(Me.lblBackupPlan)
        Me.GCBackupFileList.Controls.Add(Me.lblBackupDir)
        Me.GCBackupFileList.Controls.Add(Me.txtBackupDirectory)
        Me.GCBackupFileList.Controls.Add(Me.lvFileBackup)
        Me.GCBackupFileList.Location = New System.Drawing.Point(0, 106)
        Me.GCBackupFileList.Name = "GCBackupFileList"
        Me.GCBackupFileList.Size = New System.Drawing.Size(542, 219)
        Me.GCBackupFileList.TabIndex = 8
        Me.GCBackupFileList.Text = "Backup"
        '
        'lblBackupPlan
        '
        Me.lblBackupPlan.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBackupPlan.LineVisible = True
        Me.lblBackupPlan.Location = New System.Drawing.Point(5, 76)
        Me.lblBackupPlan.Name = "lblBackupPlan"
        Me.lblBackupPlan.Size = New System.Drawing.Size(528, 13)
        Me.lblBackupPlan.TabIndex = 4
        Me.lblBackupPlan.Text = "Daftar Database"
        '
        'lblBackupDir
        '
        Me.lblBackupDir.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBackupDir.LineVisible = True
        Me.lblBackupDir.Location = New System.Drawing.Point(5, 23)
        Me.lblBackupDir.Name = "lblBackupDir"
        Me.lblBackupDir.Size = New System.Drawing.Size(528, 13)
        Me.lblBackupDir.TabIndex = 3
        Me.lblBackupDir.Text = "Lokasi penyimpanan backup database"
        '
        'txtBackupDirectory
        '
        Me.txtBackupDirectory.EditValue = ""
        Me.txtBackupDirectory.Location = New System.Drawing.Point(127, 42)
        Me.txtBackupDirectory.Name = "txtBackupDirectory"
        backupGlyphOptions1.ForeColor = System.Drawing.Color.White
        backupGlyphOptions1.Options.UseForeColor = True
        Me.txtBackupDirectory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), backupGlyphOptions1)})
        Me.txtBackupDirectory.Size = New System.Drawing.Size(410, 20)
        Me.txtBackupDirectory.TabIndex = 0
        '
        'lvFileBackup
        '
        Me.lvFileBackup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvFileBackup.BackColor = System.Drawing.Color.GhostWhite
        Me.lvFileBackup.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvFileBackup.Location = New System.Drawing.Point(127, 95)
        Me.lvFileBackup.Name = "lvFileBackup"
        Me.lvFileBackup.Size = New System.Drawing.Size(410, 119)
        Me.lvFileBackup.TabIndex = 2
        Me.lvFileBackup.UseCompatibleStateImageBehavior = False
        Me.lvFileBackup.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Filename"
        Me.ColumnHeader1.Width = 143
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Creation Date"
        Me.ColumnHeader2.Width = 135
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Size"
        Me.ColumnHeader3.Width = 126
        '
        'lblBanner
        '
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.Location = New System.Drawing.Point(0, 0)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(545, 100)
        Me.lblBanner.TabIndex = 10
        Me.lblBanner.Text = "Restore Database"
        '
        'XtraUserCtrlRestoreDatabase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblBanner)
        Me.Controls.Add(Me.GCBackupFileList)
        Me.Name = "XtraUserCtrlRestoreDatabase"
        Me.Size = New System.Drawing.Size(548, 328)
        CType(Me.GCBackupFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GCBackupFileList.ResumeLayout(False)
        CType(Me.txtBackupDirectory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GCBackupFileList As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lvFileBackup As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtBackupDirectory As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents BackupFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBackupDir As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBackupPlan As DevExpress.XtraEditors.LabelControl

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlBackupSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlBackupSetting))
        Me.txtBackupDirectory = New DevExpress.XtraEditors.ButtonEdit()
        Me.GCBackupSetting = New DevExpress.XtraEditors.GroupControl()
        Me.tmBackup = New DevExpress.XtraEditors.TimeEdit()
        Me.lblBackupTime = New DevExpress.XtraEditors.LabelControl()
        Me.lblBackupDir = New DevExpress.XtraEditors.LabelControl()
        Me.lblBackupPlan = New DevExpress.XtraEditors.LabelControl()
        Me.RDBackupPlan = New DevExpress.XtraEditors.RadioGroup()
        Me.BackupFolderDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtBackupDirectory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCBackupSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GCBackupSetting.SuspendLayout()
        CType(Me.tmBackup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RDBackupPlan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtBackupDirectory
        '
        Me.txtBackupDirectory.EditValue = ""
        Me.txtBackupDirectory.Location = New System.Drawing.Point(136, 32)
        Me.txtBackupDirectory.Name = "txtBackupDirectory"
        Me.txtBackupDirectory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "Browse", -1, True, True, False, DevExpress.XtraEditors.ImageLocation.MiddleLeft, Nothing)})
        Me.txtBackupDirectory.Size = New System.Drawing.Size(404, 20)
        Me.txtBackupDirectory.TabIndex = 0
        '
        'GCBackupSetting
        '
        Me.GCBackupSetting.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GCBackupSetting.Controls.Add(Me.tmBackup)
        Me.GCBackupSetting.Controls.Add(Me.lblBackupTime)
        Me.GCBackupSetting.Controls.Add(Me.lblBackupDir)
        Me.GCBackupSetting.Controls.Add(Me.lblBackupPlan)
        Me.GCBackupSetting.Controls.Add(Me.RDBackupPlan)
        Me.GCBackupSetting.Controls.Add(Me.txtBackupDirectory)
        Me.GCBackupSetting.Location = New System.Drawing.Point(0, 91)
        Me.GCBackupSetting.Name = "GCBackupSetting"
        Me.GCBackupSetting.Size = New System.Drawing.Size(545, 233)
        Me.GCBackupSetting.TabIndex = 7
        '
        'tmBackup
        '
        Me.tmBackup.EditValue = New Date(2010, 10, 29, 0, 0, 0, 0)
        Me.tmBackup.Location = New System.Drawing.Point(136, 203)
        Me.tmBackup.Name = "tmBackup"
        Me.tmBackup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.tmBackup.Size = New System.Drawing.Size(100, 20)
        Me.tmBackup.TabIndex = 4
        '
        'lblBackupTime
        '
        Me.lblBackupTime.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBackupTime.LineVisible = True
        Me.lblBackupTime.Location = New System.Drawing.Point(14, 189)
        Me.lblBackupTime.Name = "lblBackupTime"
        Me.lblBackupTime.Size = New System.Drawing.Size(528, 13)
        Me.lblBackupTime.TabIndex = 3
        Me.lblBackupTime.Text = "Backup Time :"
        '
        'lblBackupDir
        '
        Me.lblBackupDir.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBackupDir.LineVisible = True
        Me.lblBackupDir.Location = New System.Drawing.Point(12, 12)
        Me.lblBackupDir.Name = "lblBackupDir"
        Me.lblBackupDir.Size = New System.Drawing.Size(528, 13)
        Me.lblBackupDir.TabIndex = 2
        Me.lblBackupDir.Text = "Backup Directory :"
        '
        'lblBackupPlan
        '
        Me.lblBackupPlan.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBackupPlan.LineVisible = True
        Me.lblBackupPlan.Location = New System.Drawing.Point(12, 62)
        Me.lblBackupPlan.Name = "lblBackupPlan"
        Me.lblBackupPlan.Size = New System.Drawing.Size(528, 13)
        Me.lblBackupPlan.TabIndex = 1
        Me.lblBackupPlan.Text = "Backup Plan :"
        '
        'RDBackupPlan
        '
        Me.RDBackupPlan.Location = New System.Drawing.Point(136, 81)
        Me.RDBackupPlan.Name = "RDBackupPlan"
        Me.RDBackupPlan.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CObj("0"), "Daily"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CObj("1"), "Weekly"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CObj("2"), "Monthly")})
        Me.RDBackupPlan.Size = New System.Drawing.Size(404, 102)
        Me.RDBackupPlan.TabIndex = 0
        '
        'lblBanner
        '
        Me.lblBanner.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseBackColor = True
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.Appearance.Options.UseTextOptions = True
        Me.lblBanner.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblBanner.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblBanner.LineVisible = True
        Me.lblBanner.Location = New System.Drawing.Point(0, 3)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(545, 83)
        Me.lblBanner.TabIndex = 29
        Me.lblBanner.Text = "<color=DeepSkyBlue><size=7>MIGRATION TOOL:BACKUP SETTING</size></color>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<size" & _
    "=11>This screen is used for setting backup properties that will be used for backup" & _
    " data migration from Microsoft SQL Server to ChronosEStockCard data.</size>"
        '
        'XtraUserCtrlBackupSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblBanner)
        Me.Controls.Add(Me.GCBackupSetting)
        Me.Name = "XtraUserCtrlBackupSetting"
        Me.Size = New System.Drawing.Size(548, 328)
        CType(Me.txtBackupDirectory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCBackupSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GCBackupSetting.ResumeLayout(False)
        CType(Me.tmBackup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RDBackupPlan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtBackupDirectory As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents GCBackupSetting As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BackupFolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RDBackupPlan As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBackupPlan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBackupDir As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBackupTime As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tmBackup As DevExpress.XtraEditors.TimeEdit

End Class

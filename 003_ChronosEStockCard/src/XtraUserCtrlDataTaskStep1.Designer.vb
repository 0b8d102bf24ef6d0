<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlDataTaskStep1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraUserCtrlDataTaskStep1))
        Me.RGtaskSelect = New DevExpress.XtraEditors.RadioGroup
        Me.GCTask = New DevExpress.XtraEditors.GroupControl
        Me.lblBanner = New DevExpress.XtraEditors.LabelControl
        CType(Me.RGtaskSelect.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GCTask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GCTask.SuspendLayout()
        Me.SuspendLayout()
        '
        'RGtaskSelect
        '
        Me.RGtaskSelect.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RGtaskSelect.Location = New System.Drawing.Point(5, 92)
        Me.RGtaskSelect.Name = "RGtaskSelect"
        Me.RGtaskSelect.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("BackupNow", "Database &Archiving"), New DevExpress.XtraEditors.Controls.RadioGroupItem("BackupPlan", "Database &Archiving with Backup"), New DevExpress.XtraEditors.Controls.RadioGroupItem("RestoreDatabase", "Database P&urging"), New DevExpress.XtraEditors.Controls.RadioGroupItem("ArchiveSet", "Database Pu&rging with Backup")})
        Me.RGtaskSelect.Size = New System.Drawing.Size(528, 231)
        Me.RGtaskSelect.TabIndex = 0
        '
        'GCTask
        '
        Me.GCTask.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GCTask.AppearanceCaption.Options.UseFont = True
        Me.GCTask.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.GCTask.Controls.Add(Me.lblBanner)
        Me.GCTask.Controls.Add(Me.RGtaskSelect)
        Me.GCTask.Location = New System.Drawing.Point(3, 3)
        Me.GCTask.Name = "GCTask"
        Me.GCTask.Size = New System.Drawing.Size(536, 325)
        Me.GCTask.TabIndex = 1
        Me.GCTask.Text = "Task"
        '
        'lblBanner
        '
        Me.lblBanner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBanner.Appearance.BackColor = System.Drawing.Color.AliceBlue
        Me.lblBanner.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBanner.Appearance.Image = CType(resources.GetObject("lblBanner.Appearance.Image"), System.Drawing.Image)
        Me.lblBanner.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBanner.Appearance.Options.UseBackColor = True
        Me.lblBanner.Appearance.Options.UseFont = True
        Me.lblBanner.Appearance.Options.UseImage = True
        Me.lblBanner.Appearance.Options.UseTextOptions = True
        Me.lblBanner.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lblBanner.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblBanner.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
        Me.lblBanner.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.lblBanner.LineVisible = True
        Me.lblBanner.Location = New System.Drawing.Point(5, 3)
        Me.lblBanner.Name = "lblBanner"
        Me.lblBanner.Size = New System.Drawing.Size(528, 83)
        Me.lblBanner.TabIndex = 28
        Me.lblBanner.Text = "Step 1: Select Task"
        '
        'XtraUserCtrlDataTaskStep1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GCTask)
        Me.Name = "XtraUserCtrlDataTaskStep1"
        Me.Size = New System.Drawing.Size(541, 328)
        CType(Me.RGtaskSelect.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GCTask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GCTask.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RGtaskSelect As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents GCTask As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblBanner As DevExpress.XtraEditors.LabelControl

End Class

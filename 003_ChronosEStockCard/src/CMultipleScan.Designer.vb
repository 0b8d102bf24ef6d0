<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CMultipleScan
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
        Me.lblMultipleScan = New DevExpress.XtraEditors.LabelControl()
        Me.txtSerialNo = New DevExpress.XtraEditors.TextEdit()
        Me.GrpControlMultipleScan = New DevExpress.XtraEditors.GroupControl()
        CType(Me.txtSerialNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpControlMultipleScan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpControlMultipleScan.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMultipleScan
        '
        Me.lblMultipleScan.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMultipleScan.Appearance.Options.UseFont = True
        Me.lblMultipleScan.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblMultipleScan.Location = New System.Drawing.Point(7, 34)
        Me.lblMultipleScan.Name = "lblMultipleScan"
        Me.lblMultipleScan.Size = New System.Drawing.Size(85, 18)
        Me.lblMultipleScan.TabIndex = 0
        Me.lblMultipleScan.Text = "Search Serial"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSerialNo.Location = New System.Drawing.Point(7, 58)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNo.Properties.Appearance.Options.UseFont = True
        Me.txtSerialNo.Size = New System.Drawing.Size(287, 25)
        Me.txtSerialNo.TabIndex = 2
        '
        'GrpControlMultipleScan
        '
        Me.GrpControlMultipleScan.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpControlMultipleScan.Appearance.Options.UseFont = True
        Me.GrpControlMultipleScan.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpControlMultipleScan.AppearanceCaption.ForeColor = System.Drawing.Color.Red
        Me.GrpControlMultipleScan.AppearanceCaption.Options.UseFont = True
        Me.GrpControlMultipleScan.AppearanceCaption.Options.UseForeColor = True
        Me.GrpControlMultipleScan.Controls.Add(Me.lblMultipleScan)
        Me.GrpControlMultipleScan.Controls.Add(Me.txtSerialNo)
        Me.GrpControlMultipleScan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpControlMultipleScan.Location = New System.Drawing.Point(0, 0)
        Me.GrpControlMultipleScan.Name = "GrpControlMultipleScan"
        Me.GrpControlMultipleScan.Size = New System.Drawing.Size(299, 96)
        Me.GrpControlMultipleScan.TabIndex = 3
        Me.GrpControlMultipleScan.Text = "Multiple Scan"
        '
        'CMultipleScan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpControlMultipleScan)
        Me.Name = "CMultipleScan"
        Me.Size = New System.Drawing.Size(299, 96)
        CType(Me.txtSerialNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpControlMultipleScan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpControlMultipleScan.ResumeLayout(False)
        Me.GrpControlMultipleScan.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMultipleScan As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtSerialNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrpControlMultipleScan As DevExpress.XtraEditors.GroupControl

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraUserCtrlProductEdition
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
        Me.lkProductEdition = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.txtModuleDesc = New System.Windows.Forms.RichTextBox()
        Me.lblProductModuleDesc = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl49 = New DevExpress.XtraEditors.LabelControl()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        CType(Me.lkProductEdition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lkProductEdition
        '
        Me.lkProductEdition.Location = New System.Drawing.Point(162, 19)
        Me.lkProductEdition.Name = "lkProductEdition"
        Me.lkProductEdition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lkProductEdition.Properties.NullText = ""
        Me.lkProductEdition.Properties.View = Me.GridView1
        Me.lkProductEdition.Size = New System.Drawing.Size(199, 20)
        Me.lkProductEdition.TabIndex = 18
        '
        'GridView1
        '
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'txtModuleDesc
        '
        Me.txtModuleDesc.Location = New System.Drawing.Point(13, 93)
        Me.txtModuleDesc.Name = "txtModuleDesc"
        Me.txtModuleDesc.ReadOnly = True
        Me.txtModuleDesc.Size = New System.Drawing.Size(470, 125)
        Me.txtModuleDesc.TabIndex = 17
        Me.txtModuleDesc.Text = ""
        '
        'lblProductModuleDesc
        '
        Me.lblProductModuleDesc.Location = New System.Drawing.Point(13, 74)
        Me.lblProductModuleDesc.Name = "lblProductModuleDesc"
        Me.lblProductModuleDesc.Size = New System.Drawing.Size(97, 13)
        Me.lblProductModuleDesc.TabIndex = 16
        Me.lblProductModuleDesc.Text = "Module Description:"
        '
        'LabelControl49
        '
        Me.LabelControl49.Location = New System.Drawing.Point(13, 22)
        Me.LabelControl49.Name = "LabelControl49"
        Me.LabelControl49.Size = New System.Drawing.Size(143, 13)
        Me.LabelControl49.TabIndex = 15
        Me.LabelControl49.Text = "Current Product Edition:"
        '
        'lblStatus
        '
        Me.lblStatus.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Appearance.Options.UseForeColor = True
        Me.lblStatus.Location = New System.Drawing.Point(110, 54)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(0, 13)
        Me.lblStatus.TabIndex = 19
        '
        'XtraUserCtrlProductEdition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lkProductEdition)
        Me.Controls.Add(Me.txtModuleDesc)
        Me.Controls.Add(Me.lblProductModuleDesc)
        Me.Controls.Add(Me.LabelControl49)
        Me.Name = "XtraUserCtrlProductEdition"
        Me.Size = New System.Drawing.Size(493, 232)
        CType(Me.lkProductEdition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lkProductEdition As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents txtModuleDesc As System.Windows.Forms.RichTextBox
    Friend WithEvents lblProductModuleDesc As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl49 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStatus As DevExpress.XtraEditors.LabelControl

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmResetPW
    Inherits DevExpress.XtraEditors.XtraForm

    'XtraForm overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmResetPW))
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.ToolTipUser = New DevExpress.Utils.ToolTipController(Me.components)
        Me.cmdApplyNewPass = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.txtretypePassword = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.txtNewPassword = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl
        Me.txtCurrentUser = New DevExpress.XtraEditors.TextEdit
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        CType(Me.txtretypePassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCurrentUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Appearance.Image = CType(resources.GetObject("lblTitle.Appearance.Image"), System.Drawing.Image)
        Me.lblTitle.Appearance.Options.UseBackColor = True
        Me.lblTitle.Appearance.Options.UseFont = True
        Me.lblTitle.Appearance.Options.UseImage = True
        Me.lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lblTitle.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lblTitle.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.lblTitle.LineVisible = True
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.LookAndFeel.UseDefaultLookAndFeel = False
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(337, 36)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "     Change password"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(62, 55)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(233, 13)
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Your password have expired, please input new password"
        '
        'ToolTipUser
        '
        Me.ToolTipUser.IconSize = DevExpress.Utils.ToolTipIconSize.Small
        Me.ToolTipUser.Rounded = True
        '
        'cmdApplyNewPass
        '
        Me.cmdApplyNewPass.Location = New System.Drawing.Point(221, 179)
        Me.cmdApplyNewPass.Name = "cmdApplyNewPass"
        Me.cmdApplyNewPass.Size = New System.Drawing.Size(101, 24)
        Me.cmdApplyNewPass.TabIndex = 23
        Me.cmdApplyNewPass.Text = "OK"
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(39, 153)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(119, 13)
        Me.LabelControl9.TabIndex = 24
        Me.LabelControl9.Text = "Retype Current Password"
        '
        'txtretypePassword
        '
        Me.txtretypePassword.Location = New System.Drawing.Point(170, 150)
        Me.txtretypePassword.Name = "txtretypePassword"
        Me.txtretypePassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtretypePassword.Size = New System.Drawing.Size(152, 20)
        Me.txtretypePassword.TabIndex = 22
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(84, 127)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl10.TabIndex = 25
        Me.LabelControl10.Text = "New Password"
        '
        'txtNewPassword
        '
        Me.txtNewPassword.Location = New System.Drawing.Point(170, 124)
        Me.txtNewPassword.Name = "txtNewPassword"
        Me.txtNewPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNewPassword.Size = New System.Drawing.Size(152, 20)
        Me.txtNewPassword.TabIndex = 21
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(118, 99)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(40, 13)
        Me.LabelControl12.TabIndex = 26
        Me.LabelControl12.Text = "User ID"
        '
        'txtCurrentUser
        '
        Me.txtCurrentUser.Location = New System.Drawing.Point(170, 96)
        Me.txtCurrentUser.Name = "txtCurrentUser"
        Me.txtCurrentUser.Size = New System.Drawing.Size(152, 20)
        Me.txtCurrentUser.TabIndex = 20
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(233, 179)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "Close"
        Me.cmdClose.Visible = False
        '
        'XtraFrmResetPW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 215)
        Me.Controls.Add(Me.cmdApplyNewPass)
        Me.Controls.Add(Me.LabelControl9)
        Me.Controls.Add(Me.txtretypePassword)
        Me.Controls.Add(Me.LabelControl10)
        Me.Controls.Add(Me.txtNewPassword)
        Me.Controls.Add(Me.LabelControl12)
        Me.Controls.Add(Me.txtCurrentUser)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(343, 255)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(343, 239)
        Me.Name = "XtraFrmResetPW"
        Me.ToolTipUser.SetSuperTip(Me, Nothing)
        Me.Text = "Change password"
        CType(Me.txtretypePassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCurrentUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ToolTipUser As DevExpress.Utils.ToolTipController
    Friend WithEvents cmdApplyNewPass As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtretypePassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtNewPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCurrentUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmSetupforFirst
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
        Me.components = New System.ComponentModel.Container()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.cmbLocalSqlServerInstance = New System.Windows.Forms.ComboBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbAuthenticationMode = New System.Windows.Forms.ComboBox()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.cmdConnect = New DevExpress.XtraEditors.SimpleButton()
        Me.gbsetup = New DevExpress.XtraEditors.GroupControl()
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbsetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbsetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "DevExpress Style"
        '
        'cmbLocalSqlServerInstance
        '
        Me.cmbLocalSqlServerInstance.FormattingEnabled = True
        Me.cmbLocalSqlServerInstance.Location = New System.Drawing.Point(128, 39)
        Me.cmbLocalSqlServerInstance.Name = "cmbLocalSqlServerInstance"
        Me.cmbLocalSqlServerInstance.Size = New System.Drawing.Size(271, 21)
        Me.cmbLocalSqlServerInstance.TabIndex = 10
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(53, 41)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(65, 13)
        Me.LabelControl1.TabIndex = 11
        Me.LabelControl1.Text = "Data Server :"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(44, 75)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(74, 13)
        Me.LabelControl2.TabIndex = 12
        Me.LabelControl2.Text = "Log in  using : "
        '
        'cmbAuthenticationMode
        '
        Me.cmbAuthenticationMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuthenticationMode.FormattingEnabled = True
        Me.cmbAuthenticationMode.Items.AddRange(New Object() {"User", "Windows Integrated Security"})
        Me.cmbAuthenticationMode.Location = New System.Drawing.Point(128, 73)
        Me.cmbAuthenticationMode.Name = "cmbAuthenticationMode"
        Me.cmbAuthenticationMode.Size = New System.Drawing.Size(272, 21)
        Me.cmbAuthenticationMode.TabIndex = 13
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(131, 107)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(55, 13)
        Me.LabelControl3.TabIndex = 14
        Me.LabelControl3.Text = "Log in ID :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.White
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(136, 137)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl4.TabIndex = 15
        Me.LabelControl4.Text = "Password:"
        '
        'cmbUser
        '
        Me.cmbUser.FormattingEnabled = True
        Me.cmbUser.Location = New System.Drawing.Point(192, 105)
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Size = New System.Drawing.Size(207, 21)
        Me.cmbUser.TabIndex = 16
        Me.cmbUser.Text = "sa"
        '
        'txtPassword
        '
        Me.txtPassword.EditValue = ""
        Me.txtPassword.Location = New System.Drawing.Point(193, 135)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(206, 20)
        Me.txtPassword.TabIndex = 17
        '
        'cmdConnect
        '
        Me.cmdConnect.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnect.Appearance.Options.UseFont = True
        Me.cmdConnect.Location = New System.Drawing.Point(219, 175)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(90, 22)
        Me.cmdConnect.TabIndex = 18
        Me.cmdConnect.Text = "Connect"
        '
        'gbsetup
        '
        Me.gbsetup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbsetup.Appearance.BackColor = System.Drawing.Color.SteelBlue
        Me.gbsetup.Appearance.Options.UseBackColor = True
        Me.gbsetup.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbsetup.AppearanceCaption.Options.UseFont = True
        Me.gbsetup.Controls.Add(Me.cmdCancel)
        Me.gbsetup.Controls.Add(Me.cmdConnect)
        Me.gbsetup.Controls.Add(Me.txtPassword)
        Me.gbsetup.Controls.Add(Me.cmbUser)
        Me.gbsetup.Controls.Add(Me.LabelControl4)
        Me.gbsetup.Controls.Add(Me.LabelControl3)
        Me.gbsetup.Controls.Add(Me.cmbAuthenticationMode)
        Me.gbsetup.Controls.Add(Me.LabelControl2)
        Me.gbsetup.Controls.Add(Me.LabelControl1)
        Me.gbsetup.Controls.Add(Me.cmbLocalSqlServerInstance)
        Me.gbsetup.Location = New System.Drawing.Point(12, 12)
        Me.gbsetup.LookAndFeel.SkinName = "Caramel"
        Me.gbsetup.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.gbsetup.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gbsetup.Name = "gbsetup"
        Me.gbsetup.Size = New System.Drawing.Size(418, 211)
        Me.gbsetup.TabIndex = 12
        Me.gbsetup.Text = "Database server option"
        '
        'cmdCancel
        '
        Me.cmdCancel.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Appearance.Options.UseFont = True
        Me.cmdCancel.Location = New System.Drawing.Point(310, 175)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(90, 22)
        Me.cmdCancel.TabIndex = 19
        Me.cmdCancel.Text = "Cancel"
        '
        'XtraFrmSetupforFirst
        '
        Me.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 235)
        Me.Controls.Add(Me.gbsetup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.LookAndFeel.SkinName = "Money Twins"
        Me.Name = "XtraFrmSetupforFirst"
        Me.Text = "Connect to database server"
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbsetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbsetup.ResumeLayout(False)
        Me.gbsetup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents cmbLocalSqlServerInstance As System.Windows.Forms.ComboBox
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbAuthenticationMode As System.Windows.Forms.ComboBox
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdConnect As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gbsetup As DevExpress.XtraEditors.GroupControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
End Class

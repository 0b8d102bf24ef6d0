<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmLogin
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmLogin))
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.cmbCompany = New System.Windows.Forms.ComboBox
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.lblCompany = New System.Windows.Forms.Label
        Me.cmdActivate = New DevExpress.XtraEditors.SimpleButton
        Me.cmdHelp = New DevExpress.XtraEditors.SimpleButton
        Me.cmdBuy = New DevExpress.XtraEditors.SimpleButton
        Me.cmdLogin = New DevExpress.XtraEditors.SimpleButton
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton
        Me.PictureEdit2 = New DevExpress.XtraEditors.PictureEdit
        Me.PictureEdit3 = New DevExpress.XtraEditors.PictureEdit
        Me.lblProductEdition = New DevExpress.XtraEditors.LabelControl
        Me.lblRemark = New DevExpress.XtraEditors.LabelControl
        Me.cmdDbSetup = New DevExpress.XtraEditors.SimpleButton
        Me.lblVersion = New DevExpress.XtraEditors.LabelControl
        Me.cmdBuyActivate = New DevExpress.XtraEditors.SimpleButton
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        '
        'txtUserID
        '
        resources.ApplyResources(Me.txtUserID, "txtUserID")
        Me.txtUserID.Name = "txtUserID"
        '
        'cmbCompany
        '
        resources.ApplyResources(Me.cmbCompany, "cmbCompany")
        Me.cmbCompany.FormattingEnabled = True
        Me.cmbCompany.Name = "cmbCompany"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "Blue"
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.PasswordLabel, "PasswordLabel")
        Me.PasswordLabel.Name = "PasswordLabel"
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.UsernameLabel, "UsernameLabel")
        Me.UsernameLabel.Name = "UsernameLabel"
        '
        'lblCompany
        '
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.lblCompany, "lblCompany")
        Me.lblCompany.Name = "lblCompany"
        '
        'cmdActivate
        '
        resources.ApplyResources(Me.cmdActivate, "cmdActivate")
        Me.cmdActivate.Image = CType(resources.GetObject("cmdActivate.Image"), System.Drawing.Image)
        Me.cmdActivate.Name = "cmdActivate"
        '
        'cmdHelp
        '
        resources.ApplyResources(Me.cmdHelp, "cmdHelp")
        Me.cmdHelp.Image = CType(resources.GetObject("cmdHelp.Image"), System.Drawing.Image)
        Me.cmdHelp.LookAndFeel.SkinName = "Blue"
        Me.cmdHelp.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdHelp.Name = "cmdHelp"
        '
        'cmdBuy
        '
        resources.ApplyResources(Me.cmdBuy, "cmdBuy")
        Me.cmdBuy.Image = CType(resources.GetObject("cmdBuy.Image"), System.Drawing.Image)
        Me.cmdBuy.LookAndFeel.SkinName = "Blue"
        Me.cmdBuy.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBuy.Name = "cmdBuy"
        '
        'cmdLogin
        '
        Me.cmdLogin.Image = CType(resources.GetObject("cmdLogin.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.cmdLogin, "cmdLogin")
        Me.cmdLogin.LookAndFeel.SkinName = "Blue"
        Me.cmdLogin.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdLogin.Name = "cmdLogin"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        resources.ApplyResources(Me.cmdExit, "cmdExit")
        Me.cmdExit.Name = "cmdExit"
        '
        'PictureEdit2
        '
        resources.ApplyResources(Me.PictureEdit2, "PictureEdit2")
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.AllowFocused = False
        Me.PictureEdit2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.PictureEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PictureEdit2.Properties.PictureAlignment = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureEdit3
        '
        resources.ApplyResources(Me.PictureEdit3, "PictureEdit3")
        Me.PictureEdit3.Name = "PictureEdit3"
        Me.PictureEdit3.Properties.AllowFocused = False
        Me.PictureEdit3.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PictureEdit3.Properties.Appearance.Options.UseBackColor = True
        Me.PictureEdit3.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        '
        'lblProductEdition
        '
        resources.ApplyResources(Me.lblProductEdition, "lblProductEdition")
        Me.lblProductEdition.Appearance.BackColor = System.Drawing.Color.White
        Me.lblProductEdition.Appearance.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductEdition.Appearance.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.lblProductEdition.Appearance.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblProductEdition.Appearance.Options.UseBackColor = True
        Me.lblProductEdition.Appearance.Options.UseFont = True
        Me.lblProductEdition.Appearance.Options.UseForeColor = True
        Me.lblProductEdition.Appearance.Options.UseTextOptions = True
        Me.lblProductEdition.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblProductEdition.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lblProductEdition.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lblProductEdition.Name = "lblProductEdition"
        '
        'lblRemark
        '
        Me.lblRemark.Appearance.BackColor = System.Drawing.Color.PeachPuff
        Me.lblRemark.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblRemark.Appearance.Options.UseBackColor = True
        Me.lblRemark.Appearance.Options.UseFont = True
        Me.lblRemark.Appearance.Options.UseForeColor = True
        Me.lblRemark.Appearance.Options.UseTextOptions = True
        Me.lblRemark.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblRemark.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        resources.ApplyResources(Me.lblRemark, "lblRemark")
        Me.lblRemark.Name = "lblRemark"
        '
        'cmdDbSetup
        '
        Me.cmdDbSetup.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDbSetup.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.cmdDbSetup.Appearance.Options.UseFont = True
        Me.cmdDbSetup.Appearance.Options.UseForeColor = True
        Me.cmdDbSetup.Image = CType(resources.GetObject("cmdDbSetup.Image"), System.Drawing.Image)
        Me.cmdDbSetup.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        resources.ApplyResources(Me.cmdDbSetup, "cmdDbSetup")
        Me.cmdDbSetup.Name = "cmdDbSetup"
        Me.cmdDbSetup.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Appearance.BackColor = System.Drawing.Color.PeachPuff
        Me.lblVersion.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Appearance.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblVersion.Appearance.Options.UseBackColor = True
        Me.lblVersion.Appearance.Options.UseFont = True
        Me.lblVersion.Appearance.Options.UseForeColor = True
        Me.lblVersion.Appearance.Options.UseTextOptions = True
        Me.lblVersion.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.lblVersion.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lblVersion.AutoEllipsis = True
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.ImageAlignToText = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.lblVersion.Name = "lblVersion"
        '
        'cmdBuyActivate
        '
        resources.ApplyResources(Me.cmdBuyActivate, "cmdBuyActivate")
        Me.cmdBuyActivate.Image = CType(resources.GetObject("cmdBuyActivate.Image"), System.Drawing.Image)
        Me.cmdBuyActivate.LookAndFeel.SkinName = "Blue"
        Me.cmdBuyActivate.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdBuyActivate.Name = "cmdBuyActivate"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.BackColor = System.Drawing.Color.White
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl1.Appearance.Options.UseBackColor = True
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.LabelControl1.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        resources.ApplyResources(Me.LabelControl1, "LabelControl1")
        Me.LabelControl1.Name = "LabelControl1"
        '
        'XtraFrmLogin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdBuyActivate)
        Me.Controls.Add(Me.lblRemark)
        Me.Controls.Add(Me.lblProductEdition)
        Me.Controls.Add(Me.cmdDbSetup)
        Me.Controls.Add(Me.PictureEdit2)
        Me.Controls.Add(Me.cmdActivate)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.cmdBuy)
        Me.Controls.Add(Me.PictureEdit3)
        Me.Controls.Add(Me.cmdLogin)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.txtUserID)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.cmbCompany)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.LabelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.LookAndFeel.SkinName = "iMaginary"
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XtraFrmLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.PictureEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents cmbCompany As System.Windows.Forms.ComboBox
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents cmdActivate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdHelp As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdBuy As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdLogin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PictureEdit3 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents PictureEdit2 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents lblProductEdition As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRemark As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdDbSetup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblVersion As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdBuyActivate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
End Class

Partial Class XtraFrmCompanyProfile
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.XtraTabControlCompanyProfile = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPageMain = New DevExpress.XtraTab.XtraTabPage()
        Me.GrpctrlLogo = New DevExpress.XtraEditors.GroupControl()
        Me.PicLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblEmail = New DevExpress.XtraEditors.LabelControl()
        Me.txtEmail = New DevExpress.XtraEditors.TextEdit()
        Me.lblPosition = New DevExpress.XtraEditors.LabelControl()
        Me.txtPosition = New DevExpress.XtraEditors.TextEdit()
        Me.txtContactPerson = New DevExpress.XtraEditors.TextEdit()
        Me.lblContactPerson = New DevExpress.XtraEditors.LabelControl()
        Me.GrpctrlPhone = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.txtfaxStart = New DevExpress.XtraEditors.TextEdit()
        Me.txtPhoneStart = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNo = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaxNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtPhoneNo = New DevExpress.XtraEditors.TextEdit()
        Me.lblPhoneNo = New DevExpress.XtraEditors.LabelControl()
        Me.GrpctrlAddress = New DevExpress.XtraEditors.GroupControl()
        Me.cmbState = New DevExpress.XtraEditors.TextEdit()
        Me.txtPostCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.cmbCountry = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtCity = New DevExpress.XtraEditors.TextEdit()
        Me.lblState = New DevExpress.XtraEditors.LabelControl()
        Me.lblCity = New DevExpress.XtraEditors.LabelControl()
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddress4 = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddress3 = New DevExpress.XtraEditors.LabelControl()
        Me.lblAddress2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtAddress4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.lblAddress1 = New DevExpress.XtraEditors.LabelControl()
        Me.GrpctrlMainCompany = New DevExpress.XtraEditors.GroupControl()
        Me.txtCompanyURL = New DevExpress.XtraEditors.TextEdit()
        Me.txtcompanyName = New DevExpress.XtraEditors.TextEdit()
        Me.txtcompanyCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblCompanyWebURL = New DevExpress.XtraEditors.LabelControl()
        Me.lblCompanyName = New DevExpress.XtraEditors.LabelControl()
        Me.lblCompCode = New DevExpress.XtraEditors.LabelControl()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.cmdDeleteProfile = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.XtraTabControlCompanyProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControlCompanyProfile.SuspendLayout()
        Me.XtraTabPageMain.SuspendLayout()
        CType(Me.GrpctrlLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpctrlLogo.SuspendLayout()
        CType(Me.PicLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPosition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtContactPerson.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpctrlPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpctrlPhone.SuspendLayout()
        CType(Me.txtfaxStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhoneStart.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhoneNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpctrlAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpctrlAddress.SuspendLayout()
        CType(Me.cmbState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPostCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpctrlMainCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpctrlMainCompany.SuspendLayout()
        CType(Me.txtCompanyURL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcompanyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtcompanyCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XtraTabControlCompanyProfile
        '
        Me.XtraTabControlCompanyProfile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XtraTabControlCompanyProfile.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.XtraTabControlCompanyProfile.Appearance.Options.UseBackColor = True
        Me.XtraTabControlCompanyProfile.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControlCompanyProfile.Location = New System.Drawing.Point(12, 12)
        Me.XtraTabControlCompanyProfile.LookAndFeel.SkinName = "Caramel"
        Me.XtraTabControlCompanyProfile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraTabControlCompanyProfile.Name = "XtraTabControlCompanyProfile"
        Me.XtraTabControlCompanyProfile.SelectedTabPage = Me.XtraTabPageMain
        Me.XtraTabControlCompanyProfile.Size = New System.Drawing.Size(803, 411)
        Me.XtraTabControlCompanyProfile.TabIndex = 0
        Me.XtraTabControlCompanyProfile.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPageMain})
        '
        'XtraTabPageMain
        '
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlLogo)
        Me.XtraTabPageMain.Controls.Add(Me.GroupControl1)
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlPhone)
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlAddress)
        Me.XtraTabPageMain.Controls.Add(Me.GrpctrlMainCompany)
        Me.XtraTabPageMain.Name = "XtraTabPageMain"
        Me.XtraTabPageMain.Size = New System.Drawing.Size(794, 381)
        Me.XtraTabPageMain.Text = "Company Information"
        '
        'GrpctrlLogo
        '
        Me.GrpctrlLogo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpctrlLogo.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpctrlLogo.Appearance.Options.UseBackColor = True
        Me.GrpctrlLogo.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpctrlLogo.AppearanceCaption.Options.UseFont = True
        Me.GrpctrlLogo.Controls.Add(Me.PicLogo)
        Me.GrpctrlLogo.Location = New System.Drawing.Point(469, 242)
        Me.GrpctrlLogo.LookAndFeel.SkinName = "Blue"
        Me.GrpctrlLogo.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpctrlLogo.Name = "GrpctrlLogo"
        Me.GrpctrlLogo.Size = New System.Drawing.Size(320, 134)
        Me.GrpctrlLogo.TabIndex = 4
        Me.GrpctrlLogo.Text = "Logo"
        '
        'PicLogo
        '
        Me.PicLogo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicLogo.Location = New System.Drawing.Point(2, 20)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Properties.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.PicLogo.Properties.Appearance.Options.UseBackColor = True
        Me.PicLogo.Properties.NullText = "(None)"
        Me.PicLogo.Size = New System.Drawing.Size(316, 112)
        Me.PicLogo.TabIndex = 9
        '
        'GroupControl1
        '
        Me.GroupControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupControl1.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GroupControl1.Appearance.Options.UseBackColor = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.lblEmail)
        Me.GroupControl1.Controls.Add(Me.txtEmail)
        Me.GroupControl1.Controls.Add(Me.lblPosition)
        Me.GroupControl1.Controls.Add(Me.txtPosition)
        Me.GroupControl1.Controls.Add(Me.txtContactPerson)
        Me.GroupControl1.Controls.Add(Me.lblContactPerson)
        Me.GroupControl1.Location = New System.Drawing.Point(469, 12)
        Me.GroupControl1.LookAndFeel.SkinName = "Blue"
        Me.GroupControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(320, 122)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Contact Person"
        '
        'lblEmail
        '
        Me.lblEmail.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblEmail.Appearance.Options.UseForeColor = True
        Me.lblEmail.Location = New System.Drawing.Point(69, 93)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(28, 13)
        Me.lblEmail.TabIndex = 4
        Me.lblEmail.Text = "Email:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(103, 90)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Properties.MaxLength = 70
        Me.txtEmail.Size = New System.Drawing.Size(212, 20)
        Me.txtEmail.TabIndex = 5
        '
        'lblPosition
        '
        Me.lblPosition.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblPosition.Appearance.Options.UseForeColor = True
        Me.lblPosition.Location = New System.Drawing.Point(56, 64)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(41, 13)
        Me.lblPosition.TabIndex = 2
        Me.lblPosition.Text = "Position:"
        '
        'txtPosition
        '
        Me.txtPosition.Location = New System.Drawing.Point(103, 61)
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.Properties.MaxLength = 50
        Me.txtPosition.Size = New System.Drawing.Size(212, 20)
        Me.txtPosition.TabIndex = 3
        '
        'txtContactPerson
        '
        Me.txtContactPerson.Location = New System.Drawing.Point(103, 31)
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.Properties.MaxLength = 30
        Me.txtContactPerson.Size = New System.Drawing.Size(212, 20)
        Me.txtContactPerson.TabIndex = 1
        '
        'lblContactPerson
        '
        Me.lblContactPerson.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblContactPerson.Appearance.Options.UseForeColor = True
        Me.lblContactPerson.Location = New System.Drawing.Point(19, 34)
        Me.lblContactPerson.Name = "lblContactPerson"
        Me.lblContactPerson.Size = New System.Drawing.Size(78, 13)
        Me.lblContactPerson.TabIndex = 0
        Me.lblContactPerson.Text = "Contact Person:"
        '
        'GrpctrlPhone
        '
        Me.GrpctrlPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GrpctrlPhone.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpctrlPhone.Appearance.Options.UseBackColor = True
        Me.GrpctrlPhone.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpctrlPhone.AppearanceCaption.Options.UseFont = True
        Me.GrpctrlPhone.Controls.Add(Me.LabelControl2)
        Me.GrpctrlPhone.Controls.Add(Me.LabelControl1)
        Me.GrpctrlPhone.Controls.Add(Me.txtfaxStart)
        Me.GrpctrlPhone.Controls.Add(Me.txtPhoneStart)
        Me.GrpctrlPhone.Controls.Add(Me.lblFaxNo)
        Me.GrpctrlPhone.Controls.Add(Me.txtFaxNo)
        Me.GrpctrlPhone.Controls.Add(Me.txtPhoneNo)
        Me.GrpctrlPhone.Controls.Add(Me.lblPhoneNo)
        Me.GrpctrlPhone.Location = New System.Drawing.Point(469, 140)
        Me.GrpctrlPhone.LookAndFeel.SkinName = "Blue"
        Me.GrpctrlPhone.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpctrlPhone.Name = "GrpctrlPhone"
        Me.GrpctrlPhone.Size = New System.Drawing.Size(320, 91)
        Me.GrpctrlPhone.TabIndex = 3
        Me.GrpctrlPhone.Text = "Telephone & Fax"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(164, 64)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "-"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(164, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "-"
        '
        'txtfaxStart
        '
        Me.txtfaxStart.Location = New System.Drawing.Point(103, 61)
        Me.txtfaxStart.Name = "txtfaxStart"
        Me.txtfaxStart.Properties.MaxLength = 20
        Me.txtfaxStart.Size = New System.Drawing.Size(52, 20)
        Me.txtfaxStart.TabIndex = 5
        '
        'txtPhoneStart
        '
        Me.txtPhoneStart.Location = New System.Drawing.Point(103, 31)
        Me.txtPhoneStart.Name = "txtPhoneStart"
        Me.txtPhoneStart.Properties.MaxLength = 20
        Me.txtPhoneStart.Size = New System.Drawing.Size(52, 20)
        Me.txtPhoneStart.TabIndex = 1
        '
        'lblFaxNo
        '
        Me.lblFaxNo.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblFaxNo.Appearance.Options.UseForeColor = True
        Me.lblFaxNo.Location = New System.Drawing.Point(59, 64)
        Me.lblFaxNo.Name = "lblFaxNo"
        Me.lblFaxNo.Size = New System.Drawing.Size(38, 13)
        Me.lblFaxNo.TabIndex = 4
        Me.lblFaxNo.Text = "Fax No.:"
        '
        'txtFaxNo
        '
        Me.txtFaxNo.Location = New System.Drawing.Point(176, 61)
        Me.txtFaxNo.Name = "txtFaxNo"
        Me.txtFaxNo.Properties.MaxLength = 20
        Me.txtFaxNo.Size = New System.Drawing.Size(139, 20)
        Me.txtFaxNo.TabIndex = 7
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(176, 31)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Properties.MaxLength = 20
        Me.txtPhoneNo.Size = New System.Drawing.Size(139, 20)
        Me.txtPhoneNo.TabIndex = 3
        '
        'lblPhoneNo
        '
        Me.lblPhoneNo.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblPhoneNo.Appearance.Options.UseForeColor = True
        Me.lblPhoneNo.Location = New System.Drawing.Point(47, 34)
        Me.lblPhoneNo.Name = "lblPhoneNo"
        Me.lblPhoneNo.Size = New System.Drawing.Size(50, 13)
        Me.lblPhoneNo.TabIndex = 0
        Me.lblPhoneNo.Text = "Phone No.:"
        '
        'GrpctrlAddress
        '
        Me.GrpctrlAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GrpctrlAddress.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpctrlAddress.Appearance.Options.UseBackColor = True
        Me.GrpctrlAddress.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpctrlAddress.AppearanceCaption.Options.UseFont = True
        Me.GrpctrlAddress.Controls.Add(Me.cmbState)
        Me.GrpctrlAddress.Controls.Add(Me.txtPostCode)
        Me.GrpctrlAddress.Controls.Add(Me.LabelControl3)
        Me.GrpctrlAddress.Controls.Add(Me.cmbCountry)
        Me.GrpctrlAddress.Controls.Add(Me.txtCity)
        Me.GrpctrlAddress.Controls.Add(Me.lblState)
        Me.GrpctrlAddress.Controls.Add(Me.lblCity)
        Me.GrpctrlAddress.Controls.Add(Me.lblCountry)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress4)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress3)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress2)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress4)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress3)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress2)
        Me.GrpctrlAddress.Controls.Add(Me.txtAddress1)
        Me.GrpctrlAddress.Controls.Add(Me.lblAddress1)
        Me.GrpctrlAddress.Location = New System.Drawing.Point(15, 140)
        Me.GrpctrlAddress.LookAndFeel.SkinName = "Blue"
        Me.GrpctrlAddress.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpctrlAddress.Name = "GrpctrlAddress"
        Me.GrpctrlAddress.Size = New System.Drawing.Size(448, 236)
        Me.GrpctrlAddress.TabIndex = 1
        Me.GrpctrlAddress.Text = "Address"
        '
        'cmbState
        '
        Me.cmbState.Location = New System.Drawing.Point(277, 147)
        Me.cmbState.Name = "cmbState"
        Me.cmbState.Properties.MaxLength = 50
        Me.cmbState.Size = New System.Drawing.Size(166, 20)
        Me.cmbState.TabIndex = 17
        '
        'txtPostCode
        '
        Me.txtPostCode.Location = New System.Drawing.Point(108, 173)
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.Properties.MaxLength = 50
        Me.txtPostCode.Size = New System.Drawing.Size(112, 20)
        Me.txtPostCode.TabIndex = 11
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(52, 176)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(50, 13)
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Post Code:"
        '
        'cmbCountry
        '
        Me.cmbCountry.EnterMoveNextControl = True
        Me.cmbCountry.Location = New System.Drawing.Point(277, 173)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbCountry.Properties.Items.AddRange(New Object() {"", "Afghanistan", "Albania", "Algeria", "Andorra", "Angola", "Anguilla", "Antarctica", "Antigua And Barbuda", "Argentina", "Armenia", "Aruba", "Austria", "Azerbaijan", "Bahamas", "Bahrain", "Bangladesh", "Barbados", "Belarus", "Belgium", "Belize", "Benin", "Bermuda", "Bhutan", "Bolivia", "Bosnia and Herzegovina", "Botswana", "Bouvet Island", "Brazil", "Brunei Darussalam", "Bulgaria", "Burkina Faso", "Burundi", "Cambodia", "Cameroon", "Canada", "Cape Verde", "Cayman Islands", "Chile", "China", "Colombia", "Congo", "Congo, Democratic Republic of the", "Cook Islands", "Costa Rica", "Croatia (Hrvatska)", "Cuba", "Curaçao", "Cyprus", "Czech Republic", "Côte D'Ivoire", "Denmark", "Djibouti", "Dominica", "Dominican Republic", "East Timor", "Ecuador", "Egypt", "El Salvador", "Equatorial Guinea", "Eritrea", "Estonia", "Ethiopia", "Faroe Islands", "Fiji", "Finland", "France", "France, Metropolitan", "French Guiana", "French Polynesia", "Gabon", "Gambia", "Georgia", "Germany", "Ghana", "Greece", "Greenland", "Grenada", "Guadeloupe", "Guatemala", "Guinea", "Guinea-Bissau", "Haiti", "Honduras", "Hong Kong", "Hungary", "Iceland", "India", "Indonesia", "Iran", "Iraq", "Ireland", "Israel", "Italy", "Jamaica", "Japan", "Jordan", "Kazakhstan", "Kenya", "Kiribati", "Korea, North", "Korea, South", "Kuwait", "Kyrgyzstan", "Laos", "Latvia", "Lebanon", "Lesotho", "Liberia", "Libya", "Liechtenstein", "Lithuania", "Luxembourg", "Macau", "Macedonia", "Madagascar", "Malawi", "Malaysia", "Maldives", "Mali", "Malta", "Marshall Islands", "Martinique", "Mauritania", "Mauritius", "Mexico", "Micronesia", "Moldova, Republic of", "Monaco", "Mongolia", "Montenegro", "Montserrat", "Morocco", "Mozambique", "Myanmar", "Namibia", "Nauru", "Nepal", "Netherlands", "New Caledonia", "New Zealand", "Nicaragua", "Niger", "Nigeria", "Norway", "Oman", "Pakistan", "Palau", "Panama", "Papua New Guinea", "Paraguay", "Peru", "Philippines", "Poland", "Portugal", "Puerto Rico", "Qatar", "Romania", "Russian Federation", "Rwanda", "Saint Kitts and Nevis", "Saint Lucia", "Samoa", "Saudi Arabia", "Senegal", "Serbia", "Seychelles", "Sierra Leone", "Singapore", "Slovakia", "Slovenia", "Solomon Islands", "Somalia", "South Africa", "South Sudan", "Spain", "Sri Lanka", "Sudan", "Suriname", "Sweden", "Switzerland", "Taiwan, Province of China", "Tajikistan", "Tanzania, United Republic of", "Thailand", "Togo", "Tonga", "Trinidad And Tobago", "Tunisia", "Turkey", "Turkmenistan", "Turks and Caicos Islands", "Tuvalu", "Uganda", "Ukraine", "United Arab Emirates", "United Kingdom", "United States", "Uruguay", "Uzbekistan", "Vanuatu", "Variant Countries", "Vatican City State", "Venezuela", "Vietnam", "Virgin Islands (British)", "Virgin Islands (U.S.)", "Western Sahara", "Yemen", "Zambia", "Zimbabwe"})
        Me.cmbCountry.Properties.MaxLength = 20
        Me.cmbCountry.Size = New System.Drawing.Size(166, 20)
        Me.cmbCountry.TabIndex = 15
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(108, 147)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Properties.MaxLength = 50
        Me.txtCity.Size = New System.Drawing.Size(112, 20)
        Me.txtCity.TabIndex = 9
        '
        'lblState
        '
        Me.lblState.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblState.Appearance.Options.UseForeColor = True
        Me.lblState.Location = New System.Drawing.Point(241, 152)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(30, 13)
        Me.lblState.TabIndex = 12
        Me.lblState.Text = "State:"
        '
        'lblCity
        '
        Me.lblCity.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblCity.Appearance.Options.UseForeColor = True
        Me.lblCity.Location = New System.Drawing.Point(80, 150)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(23, 13)
        Me.lblCity.TabIndex = 8
        Me.lblCity.Text = "City:"
        '
        'lblCountry
        '
        Me.lblCountry.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblCountry.Appearance.Options.UseForeColor = True
        Me.lblCountry.Location = New System.Drawing.Point(228, 176)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(43, 13)
        Me.lblCountry.TabIndex = 14
        Me.lblCountry.Text = "Country:"
        '
        'lblAddress4
        '
        Me.lblAddress4.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblAddress4.Appearance.Options.UseForeColor = True
        Me.lblAddress4.Location = New System.Drawing.Point(19, 124)
        Me.lblAddress4.Name = "lblAddress4"
        Me.lblAddress4.Size = New System.Drawing.Size(85, 13)
        Me.lblAddress4.TabIndex = 6
        Me.lblAddress4.Text = "Address Line 4:"
        '
        'lblAddress3
        '
        Me.lblAddress3.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblAddress3.Appearance.Options.UseForeColor = True
        Me.lblAddress3.Location = New System.Drawing.Point(19, 94)
        Me.lblAddress3.Name = "lblAddress3"
        Me.lblAddress3.Size = New System.Drawing.Size(85, 13)
        Me.lblAddress3.TabIndex = 4
        Me.lblAddress3.Text = "Address Line 3:"
        '
        'lblAddress2
        '
        Me.lblAddress2.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblAddress2.Appearance.Options.UseForeColor = True
        Me.lblAddress2.Location = New System.Drawing.Point(19, 64)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(85, 13)
        Me.lblAddress2.TabIndex = 2
        Me.lblAddress2.Text = "Address Line 2:"
        '
        'txtAddress4
        '
        Me.txtAddress4.Location = New System.Drawing.Point(109, 121)
        Me.txtAddress4.Name = "txtAddress4"
        Me.txtAddress4.Properties.MaxLength = 90
        Me.txtAddress4.Size = New System.Drawing.Size(334, 20)
        Me.txtAddress4.TabIndex = 7
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(109, 91)
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Properties.MaxLength = 90
        Me.txtAddress3.Size = New System.Drawing.Size(334, 20)
        Me.txtAddress3.TabIndex = 5
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(109, 61)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Properties.MaxLength = 90
        Me.txtAddress2.Size = New System.Drawing.Size(334, 20)
        Me.txtAddress2.TabIndex = 3
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(109, 31)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Properties.MaxLength = 90
        Me.txtAddress1.Size = New System.Drawing.Size(334, 20)
        Me.txtAddress1.TabIndex = 1
        '
        'lblAddress1
        '
        Me.lblAddress1.Appearance.ForeColor = System.Drawing.Color.Navy
        Me.lblAddress1.Appearance.Options.UseForeColor = True
        Me.lblAddress1.Location = New System.Drawing.Point(19, 34)
        Me.lblAddress1.Name = "lblAddress1"
        Me.lblAddress1.Size = New System.Drawing.Size(85, 13)
        Me.lblAddress1.TabIndex = 0
        Me.lblAddress1.Text = "Address Line 1:"
        '
        'GrpctrlMainCompany
        '
        Me.GrpctrlMainCompany.Appearance.BackColor = System.Drawing.Color.GhostWhite
        Me.GrpctrlMainCompany.Appearance.Options.UseBackColor = True
        Me.GrpctrlMainCompany.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpctrlMainCompany.AppearanceCaption.Options.UseFont = True
        Me.GrpctrlMainCompany.Controls.Add(Me.txtCompanyURL)
        Me.GrpctrlMainCompany.Controls.Add(Me.txtcompanyName)
        Me.GrpctrlMainCompany.Controls.Add(Me.txtcompanyCode)
        Me.GrpctrlMainCompany.Controls.Add(Me.lblCompanyWebURL)
        Me.GrpctrlMainCompany.Controls.Add(Me.lblCompanyName)
        Me.GrpctrlMainCompany.Controls.Add(Me.lblCompCode)
        Me.GrpctrlMainCompany.Location = New System.Drawing.Point(15, 12)
        Me.GrpctrlMainCompany.LookAndFeel.SkinName = "Money Twins"
        Me.GrpctrlMainCompany.LookAndFeel.UseDefaultLookAndFeel = False
        Me.GrpctrlMainCompany.Name = "GrpctrlMainCompany"
        Me.GrpctrlMainCompany.Size = New System.Drawing.Size(448, 122)
        Me.GrpctrlMainCompany.TabIndex = 0
        Me.GrpctrlMainCompany.Text = "Company Information"
        '
        'txtCompanyURL
        '
        Me.txtCompanyURL.Location = New System.Drawing.Point(109, 87)
        Me.txtCompanyURL.Name = "txtCompanyURL"
        Me.txtCompanyURL.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtCompanyURL.Properties.Appearance.Options.UseBackColor = True
        Me.txtCompanyURL.Size = New System.Drawing.Size(334, 20)
        Me.txtCompanyURL.TabIndex = 5
        '
        'txtcompanyName
        '
        Me.txtcompanyName.Location = New System.Drawing.Point(109, 61)
        Me.txtcompanyName.Name = "txtcompanyName"
        Me.txtcompanyName.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtcompanyName.Properties.Appearance.Options.UseBackColor = True
        Me.txtcompanyName.Size = New System.Drawing.Size(334, 20)
        Me.txtcompanyName.TabIndex = 3
        '
        'txtcompanyCode
        '
        Me.txtcompanyCode.Location = New System.Drawing.Point(109, 31)
        Me.txtcompanyCode.Name = "txtcompanyCode"
        Me.txtcompanyCode.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.txtcompanyCode.Properties.Appearance.Options.UseBackColor = True
        Me.txtcompanyCode.Properties.MaxLength = 20
        Me.txtcompanyCode.Size = New System.Drawing.Size(166, 20)
        Me.txtcompanyCode.TabIndex = 1
        '
        'lblCompanyWebURL
        '
        Me.lblCompanyWebURL.Appearance.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyWebURL.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCompanyWebURL.Appearance.Options.UseFont = True
        Me.lblCompanyWebURL.Appearance.Options.UseForeColor = True
        Me.lblCompanyWebURL.Location = New System.Drawing.Point(56, 90)
        Me.lblCompanyWebURL.Name = "lblCompanyWebURL"
        Me.lblCompanyWebURL.Size = New System.Drawing.Size(48, 13)
        Me.lblCompanyWebURL.TabIndex = 4
        Me.lblCompanyWebURL.Text = "Web URL:"
        '
        'lblCompanyName
        '
        Me.lblCompanyName.Appearance.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompanyName.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCompanyName.Appearance.Options.UseFont = True
        Me.lblCompanyName.Appearance.Options.UseForeColor = True
        Me.lblCompanyName.Location = New System.Drawing.Point(25, 64)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.Size = New System.Drawing.Size(79, 13)
        Me.lblCompanyName.TabIndex = 2
        Me.lblCompanyName.Text = "Company Name:"
        '
        'lblCompCode
        '
        Me.lblCompCode.Appearance.Font = New System.Drawing.Font(My.Resources.MsSQLFont, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompCode.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblCompCode.Appearance.Options.UseFont = True
        Me.lblCompCode.Appearance.Options.UseForeColor = True
        Me.lblCompCode.Location = New System.Drawing.Point(27, 34)
        Me.lblCompCode.Name = "lblCompCode"
        Me.lblCompCode.Size = New System.Drawing.Size(77, 13)
        Me.lblCompCode.TabIndex = 0
        Me.lblCompCode.Text = "Company Code:"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(631, 429)
        Me.cmdSave.LookAndFeel.SkinName = "Money Twins"
        Me.cmdSave.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(89, 24)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "&Save"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(726, 429)
        Me.cmdClose.LookAndFeel.SkinName = "Money Twins"
        Me.cmdClose.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(89, 24)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "&Close"
        '
        'DefaultLookAndFeel1
        '
        Me.DefaultLookAndFeel1.LookAndFeel.SkinName = "DevExpress Dark Style"
        '
        'cmdDeleteProfile
        '
        Me.cmdDeleteProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDeleteProfile.Location = New System.Drawing.Point(12, 429)
        Me.cmdDeleteProfile.LookAndFeel.SkinName = "Money Twins"
        Me.cmdDeleteProfile.LookAndFeel.UseDefaultLookAndFeel = False
        Me.cmdDeleteProfile.Name = "cmdDeleteProfile"
        Me.cmdDeleteProfile.Size = New System.Drawing.Size(89, 24)
        Me.cmdDeleteProfile.TabIndex = 3
        Me.cmdDeleteProfile.Text = "&Delete Profile"
        '
        'XtraFrmCompanyProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(821, 459)
        Me.Controls.Add(Me.cmdDeleteProfile)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.XtraTabControlCompanyProfile)
        Me.LookAndFeel.SkinName = "Coffee"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "XtraFrmCompanyProfile"
        Me.Text = "Company Profile"
        CType(Me.XtraTabControlCompanyProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControlCompanyProfile.ResumeLayout(False)
        Me.XtraTabPageMain.ResumeLayout(False)
        CType(Me.GrpctrlLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpctrlLogo.ResumeLayout(False)
        CType(Me.PicLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.txtEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPosition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtContactPerson.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpctrlPhone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpctrlPhone.ResumeLayout(False)
        Me.GrpctrlPhone.PerformLayout()
        CType(Me.txtfaxStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhoneStart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhoneNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpctrlAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpctrlAddress.ResumeLayout(False)
        Me.GrpctrlAddress.PerformLayout()
        CType(Me.cmbState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPostCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpctrlMainCompany, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpctrlMainCompany.ResumeLayout(False)
        Me.GrpctrlMainCompany.PerformLayout()
        CType(Me.txtCompanyURL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtcompanyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtcompanyCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

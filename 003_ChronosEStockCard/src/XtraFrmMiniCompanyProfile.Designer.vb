<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XtraFrmMiniCompanyProfile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XtraFrmMiniCompanyProfile))
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.cmbCountry = New System.Windows.Forms.ComboBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.Transparent
        Me.lblName.Font = New System.Drawing.Font(re.StringLiteral_3004, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(106, 155)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(43, 17)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = re.StringLiteral_3005
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.BackColor = System.Drawing.Color.Transparent
        Me.lblCompany.Font = New System.Drawing.Font(re.StringLiteral_3006, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(106, 182)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(68, 17)
        Me.lblCompany.TabIndex = 1
        Me.lblCompany.Text = re.StringLiteral_3007
        '
        'lblTel
        '
        Me.lblTel.AutoSize = True
        Me.lblTel.BackColor = System.Drawing.Color.Transparent
        Me.lblTel.Font = New System.Drawing.Font(re.StringLiteral_3008, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTel.Location = New System.Drawing.Point(106, 212)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(25, 17)
        Me.lblTel.TabIndex = 2
        Me.lblTel.Text = re.StringLiteral_3009
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Font = New System.Drawing.Font(re.StringLiteral_3010, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmail.Location = New System.Drawing.Point(106, 242)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(39, 17)
        Me.lblEmail.TabIndex = 3
        Me.lblEmail.Text = re.StringLiteral_3011
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.BackColor = System.Drawing.Color.Transparent
        Me.lblCountry.Font = New System.Drawing.Font(re.StringLiteral_3012, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(106, 273)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(59, 17)
        Me.lblCountry.TabIndex = 4
        Me.lblCountry.Text = re.StringLiteral_3013
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font(re.StringLiteral_3014, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(191, 150)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(195, 24)
        Me.txtName.TabIndex = 0
        '
        'txtCompany
        '
        Me.txtCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompany.Font = New System.Drawing.Font(re.StringLiteral_3015, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.Location = New System.Drawing.Point(191, 180)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(195, 24)
        Me.txtCompany.TabIndex = 1
        '
        'txtTel
        '
        Me.txtTel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTel.Font = New System.Drawing.Font(re.StringLiteral_3016, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTel.Location = New System.Drawing.Point(191, 210)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(195, 24)
        Me.txtTel.TabIndex = 2
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font(re.StringLiteral_3017, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(191, 240)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(195, 24)
        Me.txtEmail.TabIndex = 3
        '
        'cmbCountry
        '
        Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCountry.Font = New System.Drawing.Font(re.StringLiteral_3018, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCountry.FormattingEnabled = True
        Me.cmbCountry.Items.AddRange(New Object() {re.StringLiteral_3019, re.StringLiteral_3020, re.StringLiteral_3021, re.StringLiteral_3022, re.StringLiteral_3023, re.StringLiteral_3024, re.StringLiteral_3025, re.StringLiteral_3026, re.StringLiteral_3027, re.StringLiteral_3028, re.StringLiteral_3029, re.StringLiteral_3030, re.StringLiteral_3031, re.StringLiteral_3032, re.StringLiteral_3033, re.StringLiteral_3034, re.StringLiteral_3035, re.StringLiteral_3036, re.StringLiteral_3037, re.StringLiteral_3038, re.StringLiteral_3039, re.StringLiteral_3040, re.StringLiteral_3041, re.StringLiteral_3042, re.StringLiteral_3043, re.StringLiteral_3044, re.StringLiteral_3045, re.StringLiteral_3046, re.StringLiteral_3047, re.StringLiteral_3048, re.StringLiteral_3049, re.StringLiteral_3050, re.StringLiteral_3051, re.StringLiteral_3052, re.StringLiteral_3053, re.StringLiteral_3054, re.StringLiteral_3055, re.StringLiteral_3056, re.StringLiteral_3057, re.StringLiteral_3058, re.StringLiteral_3059, re.StringLiteral_3060, re.StringLiteral_3061, re.StringLiteral_3062, re.StringLiteral_3063, re.StringLiteral_3064, re.StringLiteral_3065, re.StringLiteral_3066, re.StringLiteral_3067, re.StringLiteral_3068, re.StringLiteral_3069, re.StringLiteral_3070, re.StringLiteral_3071, re.StringLiteral_3072, re.StringLiteral_3073, re.StringLiteral_3074, re.StringLiteral_3075, re.StringLiteral_3076, re.StringLiteral_3077, re.StringLiteral_3078, re.StringLiteral_3079, re.StringLiteral_3080, re.StringLiteral_3081, re.StringLiteral_3082, re.StringLiteral_3083, re.StringLiteral_3084, re.StringLiteral_3085, re.StringLiteral_3086, re.StringLiteral_3087, re.StringLiteral_3088, re.StringLiteral_3089, re.StringLiteral_3090, re.StringLiteral_3091, re.StringLiteral_3092, re.StringLiteral_3093, re.StringLiteral_3094, re.StringLiteral_3095, re.StringLiteral_3096, re.StringLiteral_3097, re.StringLiteral_3098, re.StringLiteral_3099, re.StringLiteral_3100, re.StringLiteral_3101, re.StringLiteral_3102, re.StringLiteral_3103, re.StringLiteral_3104, re.StringLiteral_3105, re.StringLiteral_3106, re.StringLiteral_3107, re.StringLiteral_3108, re.StringLiteral_3109, re.StringLiteral_3110, re.StringLiteral_3111, re.StringLiteral_3112, re.StringLiteral_3113, re.StringLiteral_3114, re.StringLiteral_3115, re.StringLiteral_3116, re.StringLiteral_3117, re.StringLiteral_3118, re.StringLiteral_3119, re.StringLiteral_3120, re.StringLiteral_3121, re.StringLiteral_3122, re.StringLiteral_3123, re.StringLiteral_3124, re.StringLiteral_3125, re.StringLiteral_3126, re.StringLiteral_3127, re.StringLiteral_3128, re.StringLiteral_3129, re.StringLiteral_3130, re.StringLiteral_3131, re.StringLiteral_3132, re.StringLiteral_3133, re.StringLiteral_3134, re.StringLiteral_3135, re.StringLiteral_3136, re.StringLiteral_3137, re.StringLiteral_3138, re.StringLiteral_3139, re.StringLiteral_3140, re.StringLiteral_3141, re.StringLiteral_3142, re.StringLiteral_3143, re.StringLiteral_3144, re.StringLiteral_3145, re.StringLiteral_3146, re.StringLiteral_3147, re.StringLiteral_3148, re.StringLiteral_3149, re.StringLiteral_3150, re.StringLiteral_3151, re.StringLiteral_3152, re.StringLiteral_3153, re.StringLiteral_3154, re.StringLiteral_3155, re.StringLiteral_3156, re.StringLiteral_3157, re.StringLiteral_3158, re.StringLiteral_3159, re.StringLiteral_3160, re.StringLiteral_3161, re.StringLiteral_3162, re.StringLiteral_3163, re.StringLiteral_3164, re.StringLiteral_3165, re.StringLiteral_3166, re.StringLiteral_3167, re.StringLiteral_3168, re.StringLiteral_3169, re.StringLiteral_3170, re.StringLiteral_3171, re.StringLiteral_3172, re.StringLiteral_3173, re.StringLiteral_3174, re.StringLiteral_3175, re.StringLiteral_3176, re.StringLiteral_3177, re.StringLiteral_3178, re.StringLiteral_3179, re.StringLiteral_3180, re.StringLiteral_3181, re.StringLiteral_3182, re.StringLiteral_3183, re.StringLiteral_3184, re.StringLiteral_3185, re.StringLiteral_3186, re.StringLiteral_3187, re.StringLiteral_3188, re.StringLiteral_3189, re.StringLiteral_3190, re.StringLiteral_3191, re.StringLiteral_3192, re.StringLiteral_3193, re.StringLiteral_3194, re.StringLiteral_3195, re.StringLiteral_3196, re.StringLiteral_3197, re.StringLiteral_3198, re.StringLiteral_3199, re.StringLiteral_3200, re.StringLiteral_3201, re.StringLiteral_3202, re.StringLiteral_3203, re.StringLiteral_3204, re.StringLiteral_3205, re.StringLiteral_3206, re.StringLiteral_3207, re.StringLiteral_3208, re.StringLiteral_3209, re.StringLiteral_3210, re.StringLiteral_3211, re.StringLiteral_3212, re.StringLiteral_3213, re.StringLiteral_3214, re.StringLiteral_3215, re.StringLiteral_3216, re.StringLiteral_3217, re.StringLiteral_3218, re.StringLiteral_3219, re.StringLiteral_3220, re.StringLiteral_3221, re.StringLiteral_3222, re.StringLiteral_3223, re.StringLiteral_3224, re.StringLiteral_3225, re.StringLiteral_3226, re.StringLiteral_3227, re.StringLiteral_3228, re.StringLiteral_3229, re.StringLiteral_3230, re.StringLiteral_3231, re.StringLiteral_3232, re.StringLiteral_3233, re.StringLiteral_3234, re.StringLiteral_3235, re.StringLiteral_3236, re.StringLiteral_3304, re.StringLiteral_3305, re.StringLiteral_3306, re.StringLiteral_3307, re.StringLiteral_3308, re.StringLiteral_3309, re.StringLiteral_3310, re.StringLiteral_3311, re.StringLiteral_3312, re.StringLiteral_3313, re.StringLiteral_3314, re.StringLiteral_3315, re.StringLiteral_3316, re.StringLiteral_3317, re.StringLiteral_3318, re.StringLiteral_3319, re.StringLiteral_3320, re.StringLiteral_3321, re.StringLiteral_3322, re.StringLiteral_3323, re.StringLiteral_3324, re.StringLiteral_3325, re.StringLiteral_3326, re.StringLiteral_3327, re.StringLiteral_3328, re.StringLiteral_3329, re.StringLiteral_3330, re.StringLiteral_3331, re.StringLiteral_3332, re.StringLiteral_3333, re.StringLiteral_3334, re.StringLiteral_3335, re.StringLiteral_3336, re.StringLiteral_3337, re.StringLiteral_3338, re.StringLiteral_3339, re.StringLiteral_3340, re.StringLiteral_3341, re.StringLiteral_3342})
        Me.cmbCountry.Location = New System.Drawing.Point(191, 270)
        Me.cmbCountry.Name = "cmbCountry"
        Me.cmbCountry.Size = New System.Drawing.Size(195, 24)
        Me.cmbCountry.TabIndex = 4
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font(re.StringLiteral_3237, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(160, 118)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(152, 17)
        Me.lblTitle.TabIndex = 7
        Me.lblTitle.Text = re.StringLiteral_3238
        '
        'btnCreate
        '
        Me.btnCreate.BackColor = System.Drawing.Color.Transparent
        Me.btnCreate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCreate.FlatAppearance.BorderSize = 0
        Me.btnCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreate.Font = New System.Drawing.Font(re.StringLiteral_3239, 10!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.ForeColor = System.Drawing.Color.Blue
        Me.btnCreate.Image = My.Resources.Resources.EStockcard_Setup1
        Me.btnCreate.Location = New System.Drawing.Point(188, 299)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(195, 47)
        Me.btnCreate.TabIndex = 5
        Me.btnCreate.TabStop = False
        Me.btnCreate.Text = re.StringLiteral_3240
        Me.btnCreate.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font(re.StringLiteral_3241, 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(97, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = re.StringLiteral_3242
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font(re.StringLiteral_3243, 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(98, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = re.StringLiteral_3244
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font(re.StringLiteral_3245, 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(98, 242)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = re.StringLiteral_3246
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font(re.StringLiteral_3247, 10!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(97, 273)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = re.StringLiteral_3248
        '
        'XtraFrmMiniCompanyProfile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.ESTOCKCARD_BACKGROUND_new_06
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(496, 360)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.cmbCountry)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtTel)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblTel)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject(re.StringLiteral_3249), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(502, 385)
        Me.MinimumSize = New System.Drawing.Size(502, 385)
        Me.Name = re.StringLiteral_3250
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = re.StringLiteral_3251
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblTel As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class

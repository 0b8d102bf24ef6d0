' Runs the login window: it connects to a SQL Server database held in g_DB, fills the company
' list, shows the license and evaluation state, and checks a user before closing with LoginOK set.
' The license state in g_AA decides what the labels say and whether g_IsEvalutionPeriodExpired is
' raised; UpdateLoginUI raises that flag, while DowngradeLicense only shows a warning. Company
' names flow from Common.LookupCompany through the form's ds field into cmbCompany via
' SetCompanyNames, with a sentinel entry appended last that opens the add-company flow. A login
' resolves the company ID, checks the credentials with ClsUserManager, runs ClsProcessDDL, stores
' the user and last company in globals and settings, then closes the form. After the activation,
' upgrade or question dialogs, if the flag is clear, UpdateLoginUI, LoadDbSettings and
' TruncateEmptySerialNo run in that order.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting


Imports Chronos.EStockCard.Licensing
Imports Microsoft.Win32
Imports clsActivationManager
Imports LibCPMControl


Partial Public Class XtraFrmLogin

    ''' <summary>
    ''' Holds the most recent company lookup; each profile load replaces it before SetCompanyNames
    ''' reads it.
    ''' </summary>
    Dim ds As System.Data.DataSet = New System.Data.DataSet
    ''' <summary>
    ''' Sentinel entry that SetCompanyNames appends after the real company names; choosing it starts
    ''' the add-company flow, and the last-company restore skips it.
    ''' </summary>
    Const ALL_COMPANY_STR As String = "<Add New Company>"
    ''' <summary>
    ''' Stays False until a login succeeds in cmdLogin_Click or LoginToSystem, so closing through
    ''' the Exit button leaves it False.
    ''' </summary>
    Dim _LoginOK As Boolean = False
    Public g_EnableTryIndicator As Integer = 0
    Dim gv_LicenseDowngradedDuringStartup As Boolean = False

    ''' <summary>
    ''' Set by ShowProgress and cleared by EndProgress; Nothing whenever no progress form is on
    ''' screen.
    ''' </summary>
    Dim frmProgress As XtrafrmProgress = Nothing

    ''' <summary>
    ''' Read by the caller after the form closes to tell a successful login from a cancel.
    ''' </summary>
    Public Property LoginOK() As Boolean
        Get
            Return _LoginOK
        End Get
        Set(ByVal value As Boolean)
            _LoginOK = value
        End Set
    End Property

    ''' <summary>
    ''' Repaints the login form first so it is drawn before the progress form appears, docked to the
    ''' bottom.
    ''' </summary>
    Protected Overridable Sub ShowProgress()
        If Me IsNot Nothing Then Me.Update()
        frmProgress = New XtrafrmProgress(Me, False)
        frmProgress.Dock = DockStyle.Bottom
        frmProgress.Show()

        frmProgress.Refresh()

    End Sub

    ''' <summary>
    ''' Must follow ShowProgress; while frmProgress is still Nothing, the Dispose call would throw a
    ''' NullReferenceException.
    ''' </summary>
    Protected Overridable Sub EndProgress()
        frmProgress.Dispose()

        frmProgress = Nothing
    End Sub

    ''' <summary>
    ''' Opens the first-time database setup dialog only when no server name has been saved yet; the
    ''' dialog is modal, so the caller resumes after it closes and can re-read the settings.
    ''' </summary>
    Private Sub LoadSettings()
        If My.Settings.latest_db_server.Trim() = String.Empty Then
            ' this is used to create settings for first time 
            Dim obForm As XtraFrmSetupforFirst = Global.Startup.modStartup.NewDbSetupForm()
            obForm.WindowState = FormWindowState.Normal
            obForm.StartPosition = FormStartPosition.CenterScreen
            obForm.gbsetup.Text = My.Resources.Msg_LOGIN_SETUP_FIRST_TIME
            obForm.BringToFront()
            obForm.ShowDialog()
            obForm.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Opens the company profile form in add mode as a modal dialog, then stops, exits the
    ''' application or reloads the company list, depending on how the form was closed.
    ''' </summary>
    Private Sub AddCompanyProfile(ByVal FirstTimeCreateCompanyProfile As Boolean)

        Cursor = Cursors.WaitCursor
        Dim obForm As XtraFrmCompanyProfile
        obForm = New XtraFrmCompanyProfile
        obForm.TableMode = Common.Table_Mode_Add
        ' FirstTimeCreateCompanyProfile only turns the form's flag on; passing False leaves
        ' whatever default the form has.
        If FirstTimeCreateCompanyProfile Then obForm.FirstTimeCreateCompany = True
        obForm.StartPosition = FormStartPosition.CenterScreen
        obForm.ShowDialog()
        Cursor = Cursors.Default
        ' On cancel, the application exits only when the combo is empty; when companies are
        ' already listed, the list stays as it was.
        If obForm.Canceled Then
            If cmbCompany.Items.Count = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COMPANY_NO_PROFILE & vbNewLine & My.Resources.Msg_COM_APP_TERMINATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                obForm.Dispose()
                obForm = Nothing
                ' Application.Exit returns to this method, so the Exit Sub after it is what stops
                ' further work here.
                Application.Exit()
                Exit Sub
            Else
                obForm.Dispose()
                obForm = Nothing
                Exit Sub
            End If

        Else
            obForm.Dispose()
            obForm = Nothing

            ' After a save, the list is reloaded from the database so the new company appears,
            ' followed by the sentinel entry.
            ds = Common.LookupCompany(g_DB, False)
            SetCompanyNames(ds)
            ' A count of 2 means one real company plus the sentinel; that single company is
            ' preselected and focus moves to the user ID.
            If cmbCompany.Items.Count > 0 AndAlso cmbCompany.Items.Count = 2 Then
                cmbCompany.SelectedIndex = 0
                txtUserID.Focus()
            Else

                ' With several companies nothing is selected, so the user must pick one.
                cmbCompany.SelectedIndex = -1
                cmbCompany.Focus()

            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the company combo from the database or, when no company exists yet, forces creation of
    ''' the first profile; either way it then reselects the company saved at the last successful
    ''' login.
    ''' </summary>
    Private Sub LoadCompanyProfile()

        ds = Common.LookupCompany(g_DB, False)
        ' Only the row count of the first table decides whether companies exist.
        If ds.Tables(0).Rows.Count > 0 Then
            SetCompanyNames(ds)

            ' Changes only the in-memory setting; it is persisted when a later My.Settings.Save
            ' runs, such as the one after a successful login.
            My.Settings.first_time_login = True

        Else
            ' With an empty company table the user is told a profile is needed, and the profile
            ' form opens with FirstTimeCreateCompany set.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_WELCOME & vbNewLine & My.Resources.Msg_LOGIN_FIRST_TIME_CREATE_PROFILE, My.Resources.Msg_LOGIN_CREATE_COM_PROFILE, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim obForm As XtraFrmCompanyProfile
            obForm = New XtraFrmCompanyProfile
            obForm.TableMode = Common.Table_Mode_Add
            obForm.FirstTimeCreateCompany = True
            obForm.StartPosition = FormStartPosition.CenterScreen
            obForm.ShowDialog()
            ' Cancelling the very first profile leaves no company to log in to, so the application
            ' is told to exit.
            If obForm.Canceled Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COMPANY_NO_PROFILE & vbNewLine & My.Resources.Msg_COM_APP_TERMINATE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                obForm.Dispose()
                obForm = Nothing
                ' Application.Exit returns here, so the last-company block below still runs before
                ' control goes back.
                Application.Exit()
            Else
                obForm.Dispose()
                obForm = Nothing
                ds = Common.LookupCompany(g_DB, False)
                SetCompanyNames(ds)

                ' Same rule as in AddCompanyProfile: a count of 2 is one company plus the
                ' sentinel.
                If cmbCompany.Items.Count > 0 AndAlso cmbCompany.Items.Count = 2 Then
                    cmbCompany.SelectedIndex = 0
                    txtUserID.Focus()
                Else
                    cmbCompany.SelectedIndex = -1
                    cmbCompany.Focus()
                End If

            End If

        End If
        ' Restores the previous choice only when one was saved and it is not the sentinel;
        ' FindStringExact returns -1 for a name no longer present, and then the current selection
        ' is kept.
        If My.Settings.last_company.Trim() <> String.Empty AndAlso My.Settings.last_company <> ALL_COMPANY_STR Then
            Dim nIndex As Integer = cmbCompany.FindStringExact(My.Settings.last_company)
            If nIndex <> -1 Then
                cmbCompany.SelectedIndex = nIndex
            End If
        End If


    End Sub

    ''' <summary>
    ''' Shows the reduced company profile form unless g_bLicensedForWarehouseLite is set, then
    ''' reloads the company list and reselects the last company the same way LoadCompanyProfile
    ''' does.
    ''' </summary>
    Public Sub LoadMiniCompanyProfileDetails()

        If g_bLicensedForWarehouseLite = False Then
            Dim obForm As New XtraFrmMiniCompanyProfile
            obForm.StartPosition = FormStartPosition.CenterScreen
            ' The form starts in add mode and switches to edit mode, with the existing rows
            ' attached, only when the evaluation flag is clear and a profile row exists for
            ' g_CompanyID.
            obForm.TableMode = Common.Table_Mode_Add
            obForm.FirstTimeCreateCompany = True
            obForm.AllowTransparency = False
            If Not g_IsEvalutionPeriodExpired Then
                Dim dsProfile As DataSet = Common.LookupCompanyProfile(g_DB, g_CompanyID)
                ' The three checks guard against a Nothing result, an empty table collection and
                ' an empty first table before the data set is handed over.
                If dsProfile IsNot Nothing AndAlso dsProfile.Tables.Count > 0 AndAlso dsProfile.Tables(0).Rows.Count > 0 Then
                    obForm.TableMode = Common.Table_Mode_EditProfile
                    obForm.OriginalDs = dsProfile
                End If
            End If

            obForm.ShowDialog()
        End If


        ' Unlike LoadCompanyProfile, an empty lookup here leaves the combo unchanged and offers no
        ' profile creation.
        ds = Common.LookupCompany(g_DB, False)
        If ds.Tables(0).Rows.Count > 0 Then
            SetCompanyNames(ds)
            My.Settings.first_time_login = True
        End If
        If My.Settings.last_company.Trim() <> String.Empty AndAlso My.Settings.last_company <> ALL_COMPANY_STR Then
            Dim nIndex As Integer = cmbCompany.FindStringExact(My.Settings.last_company)
            If nIndex <> -1 Then
                cmbCompany.SelectedIndex = nIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the combo items with the company column of the first table and appends the sentinel
    ''' last; when the table is missing or empty nothing is cleared, so the earlier items remain.
    ''' The data set is only read, although it is passed ByRef.
    ''' </summary>
    Private Sub SetCompanyNames(ByRef temp_ds As DataSet)
        Dim dr As DataRow
        If temp_ds.Tables.Count > 0 Then
            If temp_ds.Tables(0).Rows.Count > 0 Then
                cmbCompany.Items.Clear()
                For Each dr In temp_ds.Tables(0).Rows
                    ' Each row adds the value of the company-name column as it is, so a duplicate
                    ' name would be listed twice.
                    cmbCompany.Items.Add(dr(Common.CMREC_STR_COMPANY_COMPANY))
                    dr = Nothing
                Next
                cmbCompany.Items.Add(ALL_COMPANY_STR)

                ' Both branches select the first company; with more than one company, focus also
                ' goes to the combo so the user can change the choice.
                If cmbCompany.Items.Count = 2 Then
                    cmbCompany.SelectedIndex = 0
                Else
                    cmbCompany.SelectedIndex = 0
                    cmbCompany.Select()
                    cmbCompany.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the activation result into window text, labels and button visibility, and raises
    ''' g_IsEvalutionPeriodExpired whenever the license is unusable.
    ''' </summary>
    Private Sub UpdateLoginUI()
        ' A negative result means activation could not be verified, zero ends the process through
        ' End, and any positive value goes on to the license checks.
        Dim nActivationResult As Integer = g_AA.VerifyProductActivation()
        If nActivationResult < 0 Then

            ' The error code appended is g_AA.VerifiedLicenseResult, followed by a closing
            ' parenthesis.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0082 & vbNewLine & My.Resources.Msg_COM_ERROR_CODE & g_AA.VerifiedLicenseResult & ")", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' The edition label is cleared and then hidden, and the version text ends with the
            ' invalid-license wording.
            lblProductEdition.Text = ""
            lblProductEdition.ForeColor = Color.Red
            lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                    & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                    & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                    & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_License_Invalid

            lblVersion.ForeColor = Color.Red

            lblRemark.Text = String.Empty & My.Resources.Msg_LOGIN_PURCHASE_ACTIVATE

            ' Later code reads this flag to take the reduced paths, for example in
            ' XtraFrmLogin_Load and cmbCompany_SelectionChangeCommitted.
            g_IsEvalutionPeriodExpired = True ' treate like evaluation period expired.
            lblProductEdition.Visible = False


            DowngradeLicense()
            Exit Sub
        ElseIf nActivationResult = 0 Then
            End
        Else
            ' Only a non-full license that fails validation lands here; an invalid license whose
            ' type is the full one falls through to the evaluation and subscription checks below.
            If Not g_AA.IsLicenseValid AndAlso g_AA.LicenseType <> frmActivationwithIA.FULL_LICENSE_TYPE Then
                lblProductEdition.Text = ""
                lblProductEdition.Visible = False

                lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                            & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                            & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                            & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                            & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                            & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_License_Invalid

                lblVersion.ForeColor = Color.Red

                lblRemark.Text = ""
                g_IsEvalutionPeriodExpired = True ' treate like evaluation period expired.
                DowngradeLicense()
            Else
                ' For evaluation copies the login button reads as a trial and the buy-and-activate
                ' button is shown, whatever time remains.
                If g_AA.IsEvalution Then
                    Me.Text = My.Resources.Msg_LOGIN_LOGIN_EVALUATION & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                        & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString


                    cmdLogin.Text = My.Resources.Msg_LOGIN_TRIAL
                    cmdBuyActivate.Visible = True
                    lblProductEdition.Visible = True

                    ' Three outcomes are checked in order: the trial period has ended, the
                    ' activation reminder has reached its maximum count, or days still remain.
                    If g_AA.IsEvalutionPeriodExpired Then
                        lblProductEdition.Text = My.Resources.Msg_COM_SC_REMAIN & My.Resources.Msg_LOGIN_DAY_REMAIN
                        lblProductEdition.ForeColor = Color.Red

                        lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                    & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                                    & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_TRIAL_SINCE & Format(g_AA.InstalledDate, "dd/MM/yyyy") & My.Resources.Msg_LOGIN_IS_EXPIRE
                        lblVersion.ForeColor = Color.Red


                        ' The remark tells the user that access is unavailable until purchase and
                        ' activation.
                        lblRemark.Text = My.Resources.Msg_LOGIN_NO_ACCESS & My.Resources.Msg_LOGIN_PURC_ACTIVATE

                        g_IsEvalutionPeriodExpired = True
                        DowngradeLicense()

                    ElseIf (g_AA.ActivateReminderCurrentCount = g_AA.ActivateReminderCount) Then

                        ' Days left is the period minus the used count plus one, so today counts
                        ' as a remaining day: a 30-day period with a count of 25 shows 6.
                        lblProductEdition.Text = CInt(g_AA.EvalutionPeriod - g_AA.EvalutionCurrentCount + 1) & " " & My.Resources.Msg_LOGIN_DAY_REMAIN

                        ' Fewer than 8 remaining days, such as 6, are shown in red; 8 or more in
                        ' black.
                        If CInt(g_AA.EvalutionPeriod - g_AA.EvalutionCurrentCount + 1) < 8 Then
                            lblProductEdition.ForeColor = Color.Red
                        Else
                            lblProductEdition.ForeColor = Color.Black
                        End If

                        lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                    & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                                    & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_TRIAL_SINCE & Format(g_AA.InstalledDate, "dd/MM/yyyy") _
                                    & My.Resources.Msg_LOGIN_EXCEED & g_AA.ActivateReminderCount & My.Resources.Msg_LOGIN_TIME

                        lblVersion.ForeColor = Color.Red
                        ' Even with days remaining, reaching the reminder limit ends access the
                        ' same way an expired trial does.
                        lblRemark.Text = My.Resources.Msg_LOGIN_EXCEED1 & g_AA.ActivateReminderCount & My.Resources.Msg_LOGIN_EXCEED2 _
                        & My.Resources.Msg_LOGIN_EXCEED3

                        g_IsEvalutionPeriodExpired = True
                        DowngradeLicense()

                    Else
                        ' Same day formula as above; this is the only trial branch that enables
                        ' the login button.
                        lblProductEdition.Text = CInt(g_AA.EvalutionPeriod - g_AA.EvalutionCurrentCount + 1) & My.Resources.Msg_COM_SC_REMAIN & My.Resources.Msg_LOGIN_DAY_REMAIN

                        If CInt(g_AA.EvalutionPeriod - g_AA.EvalutionCurrentCount + 1) < 8 Then
                            lblProductEdition.ForeColor = Color.Red
                        Else
                            lblProductEdition.ForeColor = Color.Black
                        End If

                        lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                                            & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                            & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                            & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                            & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                                            & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_TRIAL_SINCE & Format(g_AA.InstalledDate, "dd/MM/yyyy") _
                                            & My.Resources.Msg_COM_Operator_Exclaim

                        lblVersion.ForeColor = Color.Black
                        cmdLogin.Enabled = True
                        lblRemark.Text = My.Resources.Msg_LOGIN_NO_ACCESS & My.Resources.Msg_LOGIN_PURC_ACTIVATE
                    End If
                Else
                    ' Paid, non-evaluation licenses get the plain login caption and wording.
                    Me.Text = My.Resources.Msg_LOGIN_LOGIN_VERSION & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                         & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                         & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                         & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString
                    cmdLogin.Text = My.Resources.Msg_LOGIN_LOGIN

                    cmdBuyActivate.Visible = True
                    lblProductEdition.Visible = True

                    ' Paid licenses split into subscriptions, checked against their expiry date,
                    ' and every other type, which is treated as a full version.
                    If g_AA.LicenseType = frmActivationwithIA.SUBSCRIPTION_LICENSE_TYPE Then
                        ' An expired subscription is handled like an ended trial: red text, the
                        ' raised flag and the downgrade warning.
                        If g_AA.IsSubscriptionExpired Then
                            lblProductEdition.Text = My.Resources.Msg_LOGIN_SUBSCRITION & My.Resources.Msg_LOGIN_DAY_REMAIN
                            lblProductEdition.ForeColor = Color.Red
                            lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                        & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                                        & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_SUBSCRIPT_EXPIRE_ON & Format(g_AA.ExpiredDate, "dd/MM/yyyy") & vbNewLine
                            lblVersion.ForeColor = Color.Red
                            lblRemark.Text = String.Empty & My.Resources.Msg_LOGIN_RENEW_ACTIVATE

                            g_IsEvalutionPeriodExpired = True
                            DowngradeLicense()

                        Else
                            ' Days left counts today, so an expiry 10 days ahead gives 11. More
                            ' than 30 hides the day count and the buy and activate buttons; 30 or
                            ' fewer shows it, in red below 8 and otherwise in the colour the label
                            ' already had.
                            If (g_AA.ExpiredDate - Today).TotalDays + 1 > 30 Then
                                lblProductEdition.Text = String.Empty
                                lblProductEdition.Visible = False
                                cmdActivate.Visible = False
                                cmdBuy.Visible = False
                                cmdBuyActivate.Visible = False

                                lblProductEdition.ForeColor = Color.Black
                            Else
                                If (g_AA.ExpiredDate - Today).TotalDays + 1 < 8 Then
                                    lblProductEdition.ForeColor = Color.Red

                                End If
                                lblProductEdition.Text = (g_AA.ExpiredDate - Today).TotalDays + 1 _
                                    & My.Resources.Msg_LOGIN_SUBSCRITION & My.Resources.Msg_LOGIN_DAY_REMAIN


                            End If

                            ' The date shown here comes from g_AA.GetSubscriptionRenewDate, not
                            ' from ExpiredDate.
                            lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                        & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                        & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                                                                    & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_SUBSCRIPT_ON & Format(g_AA.GetSubscriptionRenewDate, "dd/MM/yyyy") _
                                                                    & My.Resources.Msg_COM_Operator_Exclaim

                            lblVersion.ForeColor = Color.Black
                            lblRemark.Text = My.Resources.Msg_LOGIN_ALL_RIGHT & My.Application.Info.Copyright & My.Resources.Msg_COM_BY & My.Application.Info.CompanyName & My.Resources.Msg_LOGIN_ALL_RIGHT_RESERVE
                            cmdLogin.Enabled = True

                        End If
                    Else
                        ' Any other license type gets the full-version texts, and the buy and
                        ' activate buttons are hidden.
                        Me.Text = My.Resources.Msg_LOGIN_LOGIN_VERSION & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
               & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
               & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
               & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString
                        cmdLogin.Text = My.Resources.Msg_LOGIN_LOGIN

                        cmdLogin.Enabled = True

                        lblRemark.Text = My.Resources.Msg_LOGIN_ALL_RIGHT & My.Application.Info.Copyright & My.Resources.Msg_COM_BY _
                            & My.Application.Info.CompanyName & My.Resources.Msg_LOGIN_ALL_RIGHT_RESERVE

                        lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                                    & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                                    & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                                    & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_FULL_VERSION

                        lblVersion.ForeColor = Color.Black

                        ' The edition label shows no image and no text for the full version.
                        lblProductEdition.Appearance.Image = Nothing
                        lblProductEdition.Text = ""

                        lblProductEdition.ForeColor = Color.Black

                        cmdActivate.Visible = False
                        cmdBuy.Visible = False
                        cmdBuyActivate.Visible = False

                        lblProductEdition.Visible = True

                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only shows the warning; each caller raises g_IsEvalutionPeriodExpired itself just before
    ''' calling.
    ''' </summary>
    Private Sub DowngradeLicense()

        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_LICENSE_DOWNGRADE1 & vbNewLine & My.Resources.Msg_LOGIN_LICENSE_DOWNGRADE2 & vbNewLine & My.Resources.Msg_LOGIN_LICENSE_DOWNGRADE3, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' Deletes the empty-serial rows of Common.tbCardStock and adjusts the fk_CardStk_Serialized foreign key on it. Returns
    ''' True only when the final delete was reached. Any exception shows its message, closes the
    ''' connection and returns False.
    ''' </summary>
    Private Function TruncateEmptySerialNo(ByRef oDB As DBsetting) As Boolean

        Try
            Dim rowsaffected As Integer
            ' One command object is reused for every statement by changing CommandText.
            Dim _sqlComm As New SqlClient.SqlCommand
            oDB.OpenDB()
            With _sqlComm
                .CommandType = CommandType.Text
                .Connection = oDB.DBConnection
                ' Table and column names come from Common constants; the comparison with an empty
                ' string matches only rows whose serial is exactly empty, not NULL ones.
                .CommandText = "DELETE FROM " & Common.tbCardStock _
                            & " WHERE " & Common.CN_Serial & "=''"

                .ExecuteNonQuery()

                ' NOCHECK stops the foreign key from being enforced on later writes; if the
                ' constraint does not exist, the statement throws and the Catch block returns
                ' False.
                .CommandText = "ALTER TABLE " & Common.tbCardStock & " NOCHECK CONSTRAINT fk_CardStk_Serialized"
                ' ExecuteNonQuery returns -1 for statements other than INSERT, UPDATE and DELETE,
                ' so this branch runs only if a row count comes back from the ALTER.
                rowsaffected = .ExecuteNonQuery()
                If rowsaffected <> -1 Then
                    ' Re-adds the foreign key from the card-stock serial column to the inventory
                    ' serial table, then closes and reports False without the second delete.
                    .CommandText = "ALTER TABLE " & Common.tbCardStock & " ADD CONSTRAINT " _
                        & "fk_CardStk_Serialized FOREIGN KEY " _
                        & "(" & Common.tbCardStock & "." & Common.CN_Serial & ") " _
                        & "REFERENCES " & Common.tbProfileInventorySerial & "(" & Common.CN_Serial & ")"

                    .ExecuteNonQuery()
                    ' This path closes the connection itself before returning, because the lines
                    ' after End With are skipped.
                    oDB.CloseDB()
                    .Dispose()
                    _sqlComm = Nothing
                    Return False
                End If
                ' The same delete runs again after the constraint change, and its row count is not
                ' checked.
                .CommandText = "DELETE FROM " & Common.tbCardStock _
                            & " WHERE " & Common.CN_Serial & "=''"
                .ExecuteNonQuery()

            End With

            oDB.CloseDB()
            _sqlComm.Dispose()
            Return True
        Catch ex As Exception

            ' Any failure, including one in OpenDB, ends here: the connection is closed and the
            ' exception text is shown in a plain message box.
            oDB.CloseDB()
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Counts the rows the status lookup returns for the current g_CompanyID; a Nothing result
    ''' counts as zero, and so does an empty first table.
    ''' </summary>
    Private Function GetPendingBillsCount() As Integer
        Dim nCount As Integer = 0
        ' This local ds hides the form's ds field, so the company list kept there is left alone.
        Dim ds As DataSet = New DataSet
        ds = Common.LookupItemByStatus(g_DB, g_CompanyID, 23, -1)

        If ds IsNot Nothing Then
            nCount = ds.Tables(0).Rows.Count
        End If

        ds = Nothing
        Return nCount
    End Function

    ''' <summary>
    ''' Localizes and skins the form, sets the license texts, offers a one-time data migration and
    ''' loads the companies. It then either loads the limit counters for reduced editions or, with a
    ''' normal license, clears empty-serial stock rows when pending rows exist.
    ''' </summary>
    Private Sub XtraFrmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rm As New clsChronosLocalization(Me, False)
        rm.Localize()
        Common.ApplyDefaultSkin(Me)

        Common.setActiveBackColor(Me)

        ' UpdateLoginUI runs only while the flag is clear; it can raise the flag, and the later
        ' steps of this handler then see the raised value.
        If Not g_IsEvalutionPeriodExpired Then
            UpdateLoginUI()

        Else
            lblRemark.Text = My.Resources.Msg_LOGIN_ALL_RIGHT & My.Application.Info.Copyright & My.Resources.Msg_COM_BY & My.Application.Info.CompanyName & My.Resources.Msg_LOGIN_ALL_RIGHT_RESERVE

            ' A full license keeps its existing version text; every other type is labelled as the
            ' free edition.
            If g_AA.LicenseType <> frmActivationwithIA.FULL_LICENSE_TYPE Then
                lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                             & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                             & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                             & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                             & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                             & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_FREE_EDITION
            End If

        End If

        ' HaveTable limits the prompt to a connected database that already has the company profile
        ' table.
        If My.Settings.promptMigrate = True AndAlso My.Settings.MigratedBefore = False AndAlso HaveTable(Common.tbCompanyProfile) Then
            Dim Response As DialogResult
            Response = MessageBox.Show(My.Resources.Msg_activationWithIA_MigratePrompt, "eStockCard Pro", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If Response = DialogResult.Yes Then
                g_migrationTools.MigrateDatav216ToV3()
            Else
                MsgBox(My.Resources.Msg_activationWithIA_MigratePromptNo, MsgBoxStyle.OkOnly, "eStockCard Pro")
            End If

        End If
        ' The setting is cleared and saved whatever the answer, so the question comes up on one
        ' start only.
        My.Settings.promptMigrate = False
        My.Settings.Save()


        ' Overwrites whatever UpdateLoginUI put in the edition label with the module edition name.
        lblProductEdition.Text = g_ModuleEditionName


        lblProductEdition.Appearance.ForeColor = Common.g_ModuleSelectedFont
        lblProductEdition.Appearance.BackColor = Color.White

        ' Without a connection the combo stays empty, and cmdLogin_Click reports the missing
        ' connection later.
        If g_DB IsNot Nothing Then
            LoadCompanyProfile()
        End If
        ' In reduced mode with a full license, only the product, customer and supplier counters
        ' are loaded from the database, and the rest of the handler is skipped.
        If g_IsEvalutionPeriodExpired AndAlso g_AA.LicenseType = frmActivationwithIA.FULL_LICENSE_TYPE Then
            If g_DB IsNot Nothing Then
                g_LimitCheck.GetInitialProductCountFromDB(g_DB)
                g_LimitCheck.GetInitialCustomerCountFromDB(g_DB)
                g_LimitCheck.GetInitialSupplierCountFromDB(g_DB)
            End If
            Return
        End If

        ' Reduced standard or invalid licenses get the free-edition texts and the same counters;
        ' any other license type with the flag raised gets neither.
        If g_IsEvalutionPeriodExpired Then
            If g_AA.LicenseType = frmActivationwithIA.STANDARD_LICENSE_TYPE OrElse _
            Not g_AA.IsLicenseValid Then


                lblRemark.Text = My.Resources.Msg_LOGIN_ALL_RIGHT & My.Application.Info.Copyright & My.Resources.Msg_COM_BY & My.Application.Info.CompanyName & My.Resources.Msg_LOGIN_ALL_RIGHT_RESERVE

                lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                          & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                          & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                          & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                          & IIf(My.Application.Info.Version.Revision > 0, My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Revision, "").ToString _
                          & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_FREE_EDITION
                ' Without a connection the counters cannot be loaded, so the handler stops here.
                If g_DB Is Nothing Then
                    Exit Sub
                Else

                    g_LimitCheck.GetInitialProductCountFromDB(g_DB)
                    g_LimitCheck.GetInitialCustomerCountFromDB(g_DB)
                    g_LimitCheck.GetInitialSupplierCountFromDB(g_DB)
                End If


            End If
        Else
            ' With a normal license, the empty-serial clean-up runs only when GetPendingBillsCount
            ' finds at least one row.
            If g_DB IsNot Nothing Then
                If GetPendingBillsCount() > 0 Then
                    If Not TruncateEmptySerialNo(g_DB) Then Exit Sub
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Finds a database server, logs in to its master database, stores the connection in g_DB and
    ''' loads the company list; returns False on any failure, True otherwise. The normal path uses
    ''' the saved settings and probes the registry only when none exist; the reduced path always
    ''' uses the local instance listed in the registry.
    ''' </summary>
    Private Function LoadDbSettings() As Boolean
        ' The key is opened under HKEY_LOCAL_MACHINE, and its InstalledInstances value is read as
        ' a string array of instance names.
        Dim Key As String = g_mssqlserver_reg_key

        If Not g_IsEvalutionPeriodExpired Then
            ' During startup and when we detect that temp db hasnt been open, assume that user have run an instance of local db in server, install folder.
            Dim obRegKey As Microsoft.Win32.RegistryKey
            Dim strArrInstance As String()
            Dim sqlInst As String
            Try
                ' The registry probe happens only on first use, when no server name has been
                ' saved.
                If My.Settings.latest_db_server.Trim() = String.Empty Then
                    obRegKey = Registry.LocalMachine.OpenSubKey(Key)
                    If Not (obRegKey Is Nothing) Then
                        strArrInstance = CType(obRegKey.GetValue("InstalledInstances"), String())
                        If strArrInstance IsNot Nothing AndAlso strArrInstance.Length > 0 Then
                            ' Retrieve each installed SQL Server instance name.
                            For Each sqlInst In strArrInstance
                                ' Only the instance named g_EstockCardInstanceName is tried, and
                                ' the loop stops after that attempt whether the login succeeds or
                                ' not.
                                If sqlInst = g_EstockCardInstanceName Then
                                    ' found our instance now assume that instance is a eStockCard local instance.
                                    Dim oDB As DBsetting = New DBsetting
                                    ' The server name is the machine name and the instance joined
                                    ' by a backslash; instance X on machine PC1 gives PC1\X.
                                    oDB.SQLServerName = System.Environment.MachineName & "\" & sqlInst
                                    oDB.DataBaseAuthentication = g_windowLoginText
                                    oDB.LoginUser = g_sa_login
                                    oDB.Password = g_sa_pwd
                                    oDB.DatabaseName = "master"
                                    ' A successful login is kept only as settings here; the
                                    ' connection object is dropped and rebuilt from those settings
                                    ' below.
                                    If oDB.LoginDB() Is Nothing Then
                                        oDB = Nothing
                                        Exit For
                                    Else
                                        ' The found instance is saved with the sa login, password
                                        ' and authentication mode, so later starts skip the
                                        ' registry probe.
                                        My.Settings.latest_db_server = System.Environment.MachineName & "\" & sqlInst
                                        My.Settings.db_user_name = g_sa_login
                                        My.Settings.db_user_passwd = g_sa_pwd
                                        My.Settings.authentication_mode = g_util_login_windows_text
                                        My.Settings.Save()
                                        oDB = Nothing
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                        strArrInstance = Nothing

                    End If
                    obRegKey = Nothing
                    ' LoadSettings shows the setup dialog only if the probe did not fill in a
                    ' server, so a found local instance skips it.
                    LoadSettings()

                End If
            Catch ex As UnauthorizedAccessException
                ' Reading HKEY_LOCAL_MACHINE can be denied; that is reported, and the method fails
                ' without trying a connection.
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_exception_UnauthorizedAccessException, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try
            ' A server name that is still empty means the setup dialog closed without one, so
            ' there is nothing to connect to.
            If My.Settings.latest_db_server.Trim() = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_NO_DB_SERVER_INFO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            ' The connection always targets master, with whatever server, mode and credentials are
            ' in the settings.
            Dim oLocalDB As DBsetting = New DBsetting
            oLocalDB.SQLServerName = My.Settings.latest_db_server
            oLocalDB.DataBaseAuthentication = My.Settings.authentication_mode
            oLocalDB.LoginUser = My.Settings.db_user_name
            oLocalDB.Password = My.Settings.db_user_passwd
            oLocalDB.DatabaseName = "master"
            If oLocalDB.LoginDB() Is Nothing Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & My.Settings.latest_db_server, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If My.Settings.language = g_ChineseName Then
            End If

            ' g_DB is replaced only after the login check succeeds, so a failure leaves the
            ' previous connection in place.
            g_DB = oLocalDB
            LoadCompanyProfile()
        Else
            ' In reduced mode the saved settings are not consulted; the local instance found in
            ' the registry is used directly.
            lblProductEdition.Visible = False
            If g_AA.LicenseType <> frmActivationwithIA.FULL_LICENSE_TYPE Then
                ' Unlike the other version texts, this one leaves out the revision number.
                lblVersion.Text = My.Resources.Msg_COM_PRODUCT_NAME & My.Application.Info.ProductName _
                             & My.Resources.Msg_COM_PRODUCT_VERSION & My.Application.Info.Version.Major _
                             & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Minor _
                             & My.Resources.Msg_COM_PRODUCT_VERSION_DOT & My.Application.Info.Version.Build _
                             & My.Resources.Msg_COM_PRODUCT_EDITION & My.Resources.Msg_LOGIN_FREE_EDITION
            End If
            ' Retrieving DB list from registry.
            Dim obRegKey As Microsoft.Win32.RegistryKey
            Dim regList As String()
            Dim databaseName As String

            Try
                obRegKey = Registry.LocalMachine.OpenSubKey(Key)
                If Not (obRegKey Is Nothing) Then
                    regList = CType(obRegKey.GetValue("InstalledInstances"), String())
                    If regList IsNot Nothing AndAlso regList.Length > 0 Then
                        ' Retrieve each installed SQL Server instance name.
                        Dim bInstalledInstancesFound As Boolean = False
                        ' Every entry is compared, so if the name were listed twice the login
                        ' would run twice and g_DB would end with the last connection.
                        For Each databaseName In regList
                            If databaseName = g_EstockCardInstanceName Then
                                ' found our instance now assume that instance is a eStockCard local instance.
                                bInstalledInstancesFound = True
                                Dim oDB As DBsetting = New DBsetting
                                oDB.SQLServerName = System.Environment.MachineName & "\" & g_EstockCardInstanceName
                                oDB.DataBaseAuthentication = g_windowLoginText
                                oDB.LoginUser = g_sa_login
                                oDB.Password = g_sa_pwd
                                oDB.DatabaseName = "master"
                                ' A failed login here reports the server name and fails at once,
                                ' leaving g_DB unchanged.
                                If oDB.LoginDB() Is Nothing Then
                                    oDB = Nothing
                                    obRegKey = Nothing
                                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & System.Environment.MachineName & "\" & g_EstockCardInstanceName, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    Return False
                                End If


                                ' The local instance is saved as the default server only for
                                ' non-full licenses.
                                If g_AA.LicenseType <> frmActivationwithIA.FULL_LICENSE_TYPE Then
                                    My.Settings.latest_db_server = System.Environment.MachineName & "\" & g_EstockCardInstanceName
                                    My.Settings.db_user_name = g_sa_login
                                    My.Settings.db_user_passwd = g_sa_pwd
                                    My.Settings.authentication_mode = g_util_login_windows_text
                                    My.Settings.Save()
                                End If

                                ' The connection object from this login becomes g_DB directly,
                                ' unlike the normal path, which rebuilds it from the settings.
                                g_DB = oDB
                                oDB = Nothing
                            End If

                        Next
                        ' When no matching instance name exists there is no connection, and False
                        ' is returned without a message.
                        If Not bInstalledInstancesFound Then
                            obRegKey = Nothing
                            Return False
                        End If
                        regList = Nothing
                    Else
                        ' no database instances found at all
                        obRegKey = Nothing
                        ' An empty or missing InstalledInstances value is reported before the
                        ' method fails.
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_FAILED_NO_INSTANCES, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    End If
                Else
                    ' Without the registry key at all, the method fails with no message.
                    obRegKey = Nothing
                    Return False
                End If
                obRegKey = Nothing

                If My.Settings.language = g_ChineseName Then
                End If

                If g_DB Is Nothing Then
                    Return False
                End If

                LoadCompanyProfile()

            Catch ex As UnauthorizedAccessException
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_exception_UnauthorizedAccessException, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try
        End If

        Return True
    End Function

    ''' <summary>
    ''' Enter in the company combo moves focus to the user ID field.
    ''' </summary>
    Private Sub cmbCompany_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCompany.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            txtUserID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the sentinel entry is chosen; picking a real company needs no work here.
    ''' </summary>
    Private Sub cmbCompany_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCompany.SelectionChangeCommitted

        If cmbCompany.SelectedItem IsNot Nothing Then
            If cmbCompany.SelectedItem.ToString.Trim.Equals(ALL_COMPANY_STR) Then
                ' Because the sentinel is always present, this count test passes whenever the list
                ' has been filled with at least one company.
                If cmbCompany.Items.Count > 1 Then
                    ' In reduced mode the question dialog is shown instead of adding a company.
                    ' The flag is checked again afterwards and, if it is now clear, the UI,
                    ' connection and serial clean-up are refreshed in that order.
                    If g_IsEvalutionPeriodExpired Then


                        Dim obForm As XtraFrmQuestion
                        obForm = New XtraFrmQuestion
                        obForm.WindowState = FormWindowState.Normal
                        obForm.StartPosition = FormStartPosition.CenterScreen
                        obForm.ShowDialog()
                        obForm.Dispose()
                        obForm = Nothing
                        If Not g_IsEvalutionPeriodExpired Then
                            UpdateLoginUI()
                            LoadDbSettings()
                            If g_DB IsNot Nothing Then
                                TruncateEmptySerialNo(g_DB)
                            End If

                        End If
                    Else
                        ' With a normal license a company is added unless the limit check reports
                        ' that the company limit is reached.
                        If Not g_LimitCheck.IsCompanyLimit() Then
                            AddCompanyProfile(False)
                        Else
                            If cmbCompany.Items.Count > 1 Then
                                ' At the limit the user is informed and no profile form opens.
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_Exceed_WarehouseExpress, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                                Exit Sub
                            Else
                                AddCompanyProfile(False)
                            End If
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selecting the existing text on focus lets the user type over it.
    ''' </summary>
    Private Sub txtUserID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUserID.GotFocus
        If txtUserID.Text.Trim() <> String.Empty Then
            txtUserID.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the user ID rejects an empty ID; otherwise, if a password is filled in, a login is
    ''' attempted, and focus then moves to the password field.
    ''' </summary>
    Private Sub txtUserID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUserID.KeyPress
        Dim strUserLogin As String
        If e.KeyChar = Chr(Keys.Return) Then
            strUserLogin = txtUserID.Text.Trim()
            If strUserLogin = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_USER_ID_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                txtUserID.Focus()
            Else
                If txtPassword.Text.Trim() <> String.Empty Then
                    ' The key event arguments are passed as the EventArgs; cmdLogin_Click does not
                    ' read them.
                    cmdLogin_Click(Me, e)
                End If
                txtPassword.Focus()

            End If
        End If
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        If txtPassword.Text.Trim() <> String.Empty Then
            txtPassword.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the password rejects an empty password; otherwise, if a user ID is filled in, a
    ''' login is attempted before focus moves to the login button.
    ''' </summary>
    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            Dim strPasswordLogin As String = txtPassword.Text.Trim()
            If strPasswordLogin = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_PASSWORD_CANNOT_EMPTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                txtPassword.Focus()
            Else
                If txtUserID.Text.Trim() <> String.Empty Then
                    cmdLogin_Click(Me, e)
                End If
                cmdLogin.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In reduced mode the button opens the question dialog and refreshes the license state
    ''' afterwards. Otherwise it opens the database setup form and switches g_DB to the configured
    ''' server when a login to its master database succeeds.
    ''' </summary>
    Private Sub cmdDbSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDbSetup.Click
        If g_IsEvalutionPeriodExpired Then
            Dim obForm As XtraFrmQuestion
            obForm = New XtraFrmQuestion
            obForm.WindowState = FormWindowState.Normal
            obForm.StartPosition = FormStartPosition.CenterScreen

            obForm.ShowDialog()
            obForm.Dispose()
            obForm = Nothing


            Common.ApplyDefaultSkin(Me)
            If Not g_IsEvalutionPeriodExpired Then
                ' When the package module file exists, its content is copied into the settings
                ' before the UI is refreshed.
                If Activation.IsPackageModuleFileThere Then
                    My.Settings.package_module = Activation.ReadPackageModule()
                End If
                UpdateLoginUI()
                LoadDbSettings()
                If g_DB IsNot Nothing Then
                    TruncateEmptySerialNo(g_DB)
                End If

            End If
            ' The edition label and its colours are reset afterwards whatever the outcome, because
            ' UpdateLoginUI may have changed them.
            lblProductEdition.Text = g_ModuleEditionName

            lblProductEdition.Appearance.ForeColor = Common.g_ModuleSelectedFont
            lblProductEdition.Appearance.BackColor = Color.White

        Else
            Dim obForm As XtraFrmSetupforFirst
            obForm = Global.Startup.modStartup.NewDbSetupForm()
            obForm.gbsetup.Text = My.Resources.Msg_LOGIN_CHANGE_DB_SETTING
            obForm.WindowState = FormWindowState.Normal
            obForm.StartPosition = FormStartPosition.CenterScreen
            obForm.ShowDialog()
            ' The server settings are read from My.Settings after the setup form closes; an empty
            ' server name means there is nothing to connect to.
            If My.Settings.latest_db_server.Trim() <> String.Empty Then
                Dim oDB As DBsetting = New DBsetting
                oDB.DatabaseName = "master"
                oDB.SQLServerName = My.Settings.latest_db_server
                oDB.DataBaseAuthentication = My.Settings.authentication_mode
                oDB.LoginUser = My.Settings.db_user_name
                oDB.Password = My.Settings.db_user_passwd
                ' On failure the previous g_DB stays in use, and the company list is not reloaded.
                If oDB.LoginDB() Is Nothing Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_FAILED_LOGIN_TO_DB, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    obForm.Dispose()
                    obForm = Nothing
                    oDB = Nothing
                    Return
                Else

                    obForm.Dispose()
                    obForm = Nothing
                    g_DB = Nothing


                    ' The new connection replaces the old one, and the company list is reloaded
                    ' from the new server.
                    g_DB = oDB

                    LoadCompanyProfile()

                End If
            Else
                obForm.Dispose()
                obForm = Nothing
            End If

        End If

    End Sub

    ''' <summary>
    ''' Checks the connection, company, user ID and password in that order, focusing the field at
    ''' fault on each failure. It then verifies the user, runs the DDL step and closes the form with
    ''' LoginOK set.
    ''' </summary>
    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        ' The key-press handlers call this method directly, so this check keeps a disabled button
        ' from logging in.
        If Not cmdLogin.Enabled Then Exit Sub

        If g_DB Is Nothing Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & System.Environment.MachineName & "\" & g_EstockCardInstanceName, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Both parts come down to the trimmed combo text being empty; a typed company name passes
        ' this check even if it is not in the list.
        If (cmbCompany.Text.Trim = String.Empty AndAlso cmbCompany.SelectedItem Is Nothing) OrElse cmbCompany.Text.Trim().Equals(String.Empty) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_SELECT_COM_PROFILE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbCompany.Focus()
            Exit Sub
        End If

        Dim strUserLogin As String
        strUserLogin = txtUserID.Text.Trim
        If strUserLogin = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_ENTER_USERID, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtUserID.Focus()
            Exit Sub
        End If
        ' The blank checks use trimmed text, but the password is verified untrimmed, so leading or
        ' trailing spaces stay part of it.
        Dim strPasswordLogin As String = txtPassword.Text.Trim
        If strPasswordLogin = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_ENTER_PASSWORD, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtPassword.Focus()
            Exit Sub
        End If

        If txtUserID.Text.Trim <> String.Empty AndAlso txtPassword.Text.Trim <> String.Empty Then
            Cursor = Cursors.WaitCursor
            ' The company is looked up by the trimmed combo text, so a typed name works as long as
            ' it matches a stored company.
            g_CompanyID = Common.getCompanyID(g_DB, cmbCompany.Text.Trim)
            g_CompanyName = cmbCompany.Text.Trim

            ' -1 marks a company name that was not found; both company globals already hold the
            ' new values at this point.
            If g_CompanyID = -1 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_COMPANY_INVALID_COMPANY_ID, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Cursor = Cursors.Default
                cmbCompany.Focus()
                Exit Sub
            End If
            Dim currentUser As New ClsUserManager(g_DB)
            ' The user name is trimmed, but the password is passed exactly as typed.
            If Not currentUser.VerifyUserName(txtUserID.Text.Trim, txtPassword.Text, g_CompanyID) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_LOG_IN_FAIL & txtUserID.Text, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)


                txtUserID.Focus()
                Cursor = Cursors.Default
                currentUser = Nothing


                Exit Sub

            Else

                ' The handler swaps the cursor while RunDDL works, and it is removed afterwards so
                ' the discarded instance keeps no reference to the form.
                Dim clsDDL_ As New ClsProcessDDL
                AddHandler clsDDL_.ProcessDDLStage, AddressOf OnProcessDDLStage
                clsDDL_.RunDDL(LookAndFeel)

                RemoveHandler clsDDL_.ProcessDDLStage, AddressOf OnProcessDDLStage
                clsDDL_ = Nothing

                ' The verified user object becomes the session user, and its privileges are read
                ' for the chosen company.
                g_CurrentUserID = currentUser
                g_CurrentUserID.ReadPrivileges(g_CompanyID)
                ' The company saved here is the one LoadCompanyProfile restores on the next start.
                My.Settings.last_company = cmbCompany.Text
                My.Settings.Save()
                Cursor = Cursors.Default
                _LoginOK = True
                currentUser = Nothing
                ' Closing with _LoginOK set to True tells the caller that the login succeeded.
                Me.Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the same checks and steps as cmdLogin_Click, without the Enabled check; in reduced mode
    ''' the user ID and password fields are first filled from g_UserName and g_UserPasswd.
    ''' </summary>
    Public Sub LoginToSystem()
        If g_IsEvalutionPeriodExpired Then
            txtUserID.Text = g_UserName
            txtPassword.Text = g_UserPasswd
        End If

        If g_DB Is Nothing Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & System.Environment.MachineName & "\" & g_EstockCardInstanceName, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If (cmbCompany.Text.Trim = String.Empty AndAlso cmbCompany.SelectedItem Is Nothing) OrElse cmbCompany.Text.Trim().Equals(String.Empty) Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_SELECT_COM_PROFILE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            cmbCompany.Focus()
            Exit Sub
        End If

        Dim strUserLogin As String
        strUserLogin = txtUserID.Text.Trim
        If strUserLogin = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_ENTER_USERID, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtUserID.Focus()
            Exit Sub
        End If
        Dim strPasswordLogin As String = txtPassword.Text.Trim
        If strPasswordLogin = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_ENTER_PASSWORD, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)

            txtPassword.Focus()
            Exit Sub
        End If

        If txtUserID.Text.Trim <> String.Empty AndAlso txtPassword.Text.Trim <> String.Empty Then
            Cursor = Cursors.WaitCursor
            g_CompanyID = Common.getCompanyID(g_DB, cmbCompany.Text.Trim)
            g_CompanyName = cmbCompany.Text.Trim

            If g_CompanyID = -1 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SET_COMPANY_INVALID_COMPANY_ID, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Cursor = Cursors.Default
                cmbCompany.Focus()
                Exit Sub
            End If
            Dim currentUser As New ClsUserManager(g_DB)
            If Not currentUser.VerifyUserName(txtUserID.Text.Trim, txtPassword.Text, g_CompanyID) Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_LOGIN_LOG_IN_FAIL & txtUserID.Text, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)


                txtUserID.Focus()
                Cursor = Cursors.Default
                currentUser = Nothing


                Exit Sub

            Else

                Dim clsDDL_ As New ClsProcessDDL
                AddHandler clsDDL_.ProcessDDLStage, AddressOf OnProcessDDLStage
                clsDDL_.RunDDL(LookAndFeel)

                RemoveHandler clsDDL_.ProcessDDLStage, AddressOf OnProcessDDLStage
                clsDDL_ = Nothing

                g_CurrentUserID = currentUser
                g_CurrentUserID.ReadPrivileges(g_CompanyID)
                My.Settings.last_company = cmbCompany.Text
                My.Settings.Save()
                Cursor = Cursors.Default
                _LoginOK = True
                currentUser = Nothing
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Mirrors the DDL progress on the cursor, busy while running and normal once completed; other
    ''' states leave it as it is.
    ''' </summary>
    Private Sub OnProcessDDLStage(ByVal sender As Object, ByVal e As ClsProcessDDL.EventProcessDDL)
        Select Case e.State
            Case ClsProcessDDL.EnumerationProcessDDL.Run
                Cursor = Cursors.WaitCursor
            Case ClsProcessDDL.EnumerationProcessDDL.Completed
                Cursor = Cursors.Default
        End Select
    End Sub

    ''' <summary>
    ''' Closing without a login leaves LoginOK False.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Close()
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' The help file is given by name only, without a path.
        System.Windows.Forms.Help.ShowHelp(Me, "eStockCard.chm")
    End Sub

    Private Sub cmdBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuy.Click
        ' Process.Start hands g_BUY_URL to the shell, which opens it with the associated program.
        Process.Start(g_BUY_URL)
    End Sub


    ''' <summary>
    ''' Opens the upgrade form modally; if the evaluation flag is clear afterwards, the license
    ''' texts, connection and serial clean-up are refreshed in that order.
    ''' </summary>
    Private Sub cmdBuyActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuyActivate.Click
        Dim asm_ As XtraFrmUpgrade
        asm_ = New XtraFrmUpgrade
        asm_.WindowState = FormWindowState.Normal
        asm_.StartPosition = FormStartPosition.CenterScreen
        asm_.BringToFront()

        asm_.Activate()
        asm_.ShowDialog()

        asm_.Dispose()
        asm_ = Nothing
        ' The flag is read after the dialog closes, so a change made in the dialog takes effect
        ' here.
        If Not g_IsEvalutionPeriodExpired Then
            UpdateLoginUI()
            LoadDbSettings()
            If g_DB IsNot Nothing Then
                TruncateEmptySerialNo(g_DB)
            End If
        End If

    End Sub


End Class

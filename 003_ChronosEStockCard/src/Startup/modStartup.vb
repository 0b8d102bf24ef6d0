' Starts the desktop application. It blocks guest accounts, recovers or upgrades saved user
' settings, builds the number, currency and date cultures used for formatting, and attaches a
' global exception handler before any form is shown. It then sets up the licence state, restores a
' database connection from saved settings, makes sure a company profile exists, and offers
' activation to free or evaluation installs. Finally it shows the login form and, on success, the
' main form, each as a modal dialog. Main, SetProductEdition and ReloadLicenseParams share
' module-level globals, so SetProductEdition must run again whenever package_module changes.
Imports Chronos.EStockCard
Imports System.IO
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Licensing
Imports Globals
Imports SystemLogging

Namespace Global.Startup
Module modStartup

    ''' <summary>
    ''' WinForms and its common dialogs require a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()>
    Sub Main()

        ' This check runs before any settings or files are touched, so a guest session exits with
        ' no side effects.
        If (My.User.IsInRole(ApplicationServices.BuiltInRole.Guest)) Then
            ' If the user is Guest, display a message and exit the application
            MsgBox(My.Resources.Msg_MAIN_GUEST_ACC_NOT_ALLOWED, MsgBoxStyle.Information, My.Resources.Msg_MAIN_APP_BLOCKED)
            End
        End If

        Try
            ' After an upgraded build starts on default settings, CallUpgrade is true. Upgrade
            ' copies the previous version's values, and the flag is then cleared so this runs only
            ' once.
            If My.MySettings.Default.CallUpgrade Then
                My.MySettings.Default.Upgrade()
                My.MySettings.Default.CallUpgrade = False
            End If
        Catch ex As Configuration.ConfigurationException
            ' On a configuration error the whole company folder under local application data is
            ' deleted, which removes the settings store. A new process is then started from the
            ' startup directory, and End stops this one, so the new instance starts on default
            ' settings.
            MsgBox("The old settings cannot be loaded. Configuration will be reinitialized to default.")
            'Delete corrupted settings file and restart the application        
            If My.Computer.FileSystem.DirectoryExists(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & g_CompanyFolderName) Then
                My.Computer.FileSystem.DeleteDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & g_CompanyFolderName, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            Dim strPath As String = Application.StartupPath

            Dim p As New ProcessStartInfo
            p.FileName = "eStockCard.exe"
            p.WorkingDirectory = strPath
            Process.Start(p)
            End
        End Try
        ' The literal text "NO PASSWORD", in any case and with surrounding spaces, is stored as an
        ' empty password. For example, " no password " becomes "".
        If My.MySettings.Default.db_user_passwd.Trim.ToUpper.Equals("NO PASSWORD") Then
            My.MySettings.Default.db_user_passwd = ""
        End If

        'Add for Globalization Format
        g_SystemFormatInfo = Globalization.CultureInfo.CurrentCulture
        ' With decimalallowed 3 and CurrencyPlaces 2, g_UnitPrice becomes "N3" and g_CurrencyPrice
        ' becomes "C2".
        g_DecimalPlace = My.Settings.decimalallowed
        g_CurrencyPlace = My.Settings.CurrencyPlaces
        g_UnitPrice = "N" & g_DecimalPlace
        g_CurrencyPrice = "C" & g_CurrencyPlace
        ' The two cultures are separate instances built from the same language setting. The date
        ' pattern and separator below are applied only to g_USFormatInfo.
        g_USFormatInfo = New Globalization.CultureInfo(My.Settings.language)
        g_MalaysiaFormatInfo = New Globalization.CultureInfo(My.Settings.language)
        g_USFormatInfo.NumberFormat.NumberDecimalDigits = g_DecimalPlace
        g_USFormatInfo.NumberFormat.CurrencyDecimalDigits = g_CurrencyPlace
        g_MalaysiaFormatInfo.NumberFormat.NumberDecimalDigits = g_DecimalPlace
        g_MalaysiaFormatInfo.NumberFormat.CurrencyDecimalDigits = g_CurrencyPlace
        ' When Date_Format is empty, g_DateFormat keeps its existing value and becomes the short
        ' date pattern. When it is set, it also brings Date_Separator and replaces g_DateFormat.
        If Not (My.Settings.Date_Format = "") Then
            g_USFormatInfo.DateTimeFormat.ShortDatePattern = My.Settings.Date_Format
            g_USFormatInfo.DateTimeFormat.DateSeparator = My.Settings.Date_Separator
            g_DateFormat = My.Settings.Date_Format
        Else
            g_USFormatInfo.DateTimeFormat.ShortDatePattern = g_DateFormat
        End If


        ' For "French (France)" the thread's formatting culture is a plain fr-FR culture, so the
        ' digit counts and date pattern set above affect only the UI culture. Every other language
        ' uses g_USFormatInfo for both cultures.
        If My.Settings.language = "French (France)" Then
            Dim frnf As Globalization.NumberFormatInfo = New Globalization.CultureInfo("fr-FR", False).NumberFormat
            frnf.NumberDecimalDigits = g_DecimalPlace
            Threading.Thread.CurrentThread.CurrentUICulture = g_USFormatInfo
            Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("fr-FR")
        Else
            g_USFormatInfo.NumberFormat.NumberDecimalDigits = g_DecimalPlace
            Threading.Thread.CurrentThread.CurrentUICulture = g_USFormatInfo
            Threading.Thread.CurrentThread.CurrentCulture = g_USFormatInfo
        End If

        ' The handler is attached before the first form is created, so UI-thread exceptions raised
        ' in any startup dialog reach it.
        AddHandler Application.ThreadException, AddressOf modMain.GlobalExceptionHandler

        Application.EnableVisualStyles()
        ' The process count includes this process, so a count above one means another instance
        ' with that name is running. The check is skipped when allow_multiple_instance is true.
        If Process.GetProcessesByName("eStockCard").Length > 1 AndAlso My.MySettings.Default.allow_multiple_instance = False Then
            MessageBox.Show(My.Resources.Msg_MAIN_PROCESS_RUNNING, My.Resources.Msg_MAIN_MULTIPLE_INST_FORBIDDEN, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End
        End If


        ' This is the initial report path. It is replaced further down once
        ' HasWritePermissionOnDir has been checked.
        gPathConfig = Application.StartupPath & "\Report"

        ' ** Reporting Default Path
        gUserProgramData = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\" & g_AppCompanyName & "\" & g_AppProductName
        gUserProgramDataDef = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToString & "\" & g_AppCompanyName & "\" & g_AppProductName


        ' Skins are registered before the first DevExpress form, the splash screen, is created.
        DevExpress.Skins.SkinManager.EnableFormSkins()
        DevExpress.UserSkins.OfficeSkins.Register()
        Application.SetCompatibleTextRenderingDefault(False)

        modSystemInfo.LogSystemInfo()
        ' This first call sets the edition globals from the saved package_module. A later call
        ' repeats it after activation or the package module file may have changed that setting.
        SetProductEdition()

        ' The licence files in place decide the free version and the trial.
        g_LicenseManager = Activation.GetLicenseManager(g_AppCompanyName, g_AppProductName)
        ' The free-version flag is read from Activation once the licence manager has been
        ' obtained.
        gFCversion = Activation.g_IsFreeVersion


        If IsServer() = True Then
            g_IsServer = True
        Else
            g_IsServer = False

        End If

        If g_IsServer = True Then
            Dim f As New FrmSplashScreen
            f.ShowDialog()
            f.Dispose()

            f = Nothing

        End If

        ' The server the last setup saved is the program's connection while it still logs in.
        If My.Settings.latest_db_server.Trim <> String.Empty Then
            Dim saved As DBsetting = SavedDbSetting()
            If saved.LoginDB() IsNot Nothing Then g_DbConnection = saved
        End If

        Dim dbDs As DataSet = Nothing
        If g_DbConnection IsNot Nothing Then
            ' When there is no connection, dbDs stays Nothing and is treated below as having no
            ' rows.
            dbDs = SelectCommand(g_DbConnection, "SELECT [CompanyName],[TAX No],[Address],[Telephone],[Fax],[BL Switch],[Logo],[Curtype],[ExRate],[curType2],[ExRateRM],[UserID],[Base Currency],[Second Currency],[CompLimit]  FROM [Company Profile]", True)
        End If

        gfieldRegistered = False
        If IsDataSetHasRows(dbDs) Then
            ' Registered here means a company profile row with UserID 'Administrator' exists. This
            ' value is overwritten later from the registration file.
            Dim pick() As DataRow = dbDs.Tables(0).Select("[UserID]='Administrator'")

            If pick.Length > 0 Then
                gfieldRegistered = True
            Else
                gfieldRegistered = False

            End If

        Else
            gfieldRegistered = False
        End If
        ' With no such row, the mini company profile form opens in "NEW" mode. On a non-free
        ' install with a connection, an existing profile for g_CompanyID switches it to "EDIT"
        ' with that data loaded. Cancelling ends Main before login.
        If gfieldRegistered = False Then
            Dim f As New XtraFrmMiniCompanyProfile()


            f.StartPosition = FormStartPosition.CenterScreen

            f.TableMode = "NEW"
            f.FirstTimeCreateCompany = True
            f.AllowTransparency = False
            If gFCversion = False And g_DbConnection IsNot Nothing Then
                Dim orig As DataSet = LookupCompanyProfile(g_DbConnection, g_CompanyID)

                If Not orig Is Nothing Then
                    If orig.Tables.Count > 0 AndAlso orig.Tables(0).Rows.Count > 0 Then
                        f.TableMode = "EDIT"
                        f.OriginalDs = orig
                    End If

                End If
            End If

            f.ShowDialog()
            If f.Canceled Then
                Exit Sub
            End If

        End If

        '****************************************************
        If (gFCversion = True Or g_LicenseManager.IsEvalution) And Not g_IsServer Then 'Check user Activated


            ' Activation is offered only to free or evaluation installs that are not the server.
            ' Answering No continues in the current mode, while a failed activation ends Main.
            Dim go As DialogResult
            go = XtraMessageBox.Show("Do you want to activate Zenrelio Inventory+ " & vbNewLine & "Click  'Yes' to start activation." & vbNewLine & "", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If go = System.Windows.Forms.DialogResult.Yes Then


                ' ActivateModule is set before DONewActivation because ReloadLicenseParams falls
                ' back to it as the package module when no package module file exists.
                Licensing.Activation.ActivateModule = My.Settings.package_module
                Licensing.Activation.DONewActivation()

                If Licensing.Activation.ActivatedSuccess = True Then
                    ' The licence manager is rebuilt so that gFCversion and the edition globals
                    ' reflect the new licence before the checks that follow.
                    ReloadLicenseParams()
                    XtraMessageBox.Show("Zenrelio Inventory+ successfully activated.")
                Else
                    XtraMessageBox.Show("Zenrelio Inventory+ is not activated." & vbNewLine & "Exiting program...")
                    Exit Sub
                End If

            End If
        End If


        '****************************************************

        My.Settings.FirstClientSetup = False
        If My.Settings.FirstClientSetup = True Then
            Dim f As New XtraFrmSetupWhenNewInstallation()
            f.StartPosition = FormStartPosition.CenterScreen

            f.FormBorderStyle = FormBorderStyle.FixedToolWindow

            f.ShowDialog()
            f.Dispose()
            f = Nothing
        Else
            '****************************************
            If gFCversion = False Or (gFCversion = True And g_LicenseManager.IsEvalution = False) Then
                ' For licensed installs, a package module file on disk overrides the saved
                ' package_module setting.
                If Licensing.Activation.IsPackageModuleFileThere() Then
                    My.Settings.package_module = Licensing.Activation.ReadPackageModule()
                End If
            End If
            '****************************************
        End If


        ' The edition globals are applied again, since activation or the package module file may
        ' have changed package_module.
        SetProductEdition()


        '----------------------------------------------
        If GetString(My.Settings.overbarprinter).Trim <> String.Empty Then
            g_overbarprinter = My.Settings.overbarprinter
        End If

        ' When HasWritePermissionOnDir returns true, reports go under common application data;
        ' otherwise they go under per-user roaming data. Both paths are built from
        ' My.Application.Info names, not from the g_App names used for gUserProgramData.
        If modMain.HasWritePermissionOnDir() Then
            gPathConfig = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\Report"
        Else
            gPathConfig = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToString & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\Report"
        End If
        ' The edition limits are built from the final value of package_module.
        g_ProductArray = New ProductEditionLimitControl(My.Settings.package_module)

        ' The default form instance is taken here. It is checked again after login because it may
        ' have been disposed in the meantime.
        If g_MainForm Is Nothing Then
            g_MainForm = My.Forms.XtraFrmMain
        End If


        'Check if No License or None Valid
        'No License or None Valid In Place
        If (gFCversion = True Or g_LicenseManager.IsEvalution = True) Then

            ' Today.Now is the current date and time, not midnight. With an EvalutionPeriod of 30,
            ' expiry falls 30 days from now. A trial file with these dates is written for each
            ' installed licence marked as transferred. Otherwise, dates read from an existing
            ' trial file replace the defaults, or a new trial file is created.
            Dim todayDt As Date
            Dim expiryDt As Date

            todayDt = Today.Now
            expiryDt = Today.Now.AddDays(g_LicenseManager.EvalutionPeriod)
            For i As Integer = 0 To g_LicenseManager.LicenseCount - 1

                If g_LicenseManager.IsLicenseTransferred(g_LicenseManager.InstalledID(i)) = True Then
                    If g_LicenseManager.CreateTrialLicenseFile(g_LicenseManager.LicenseType, todayDt, expiryDt, False) = False Then
                    End If
                End If

            Next

            If g_LicenseManager.IsLicenseFilesExist() = True Then
                If g_LicenseManager.ReadTrialLicenseFile() = True Then
                    todayDt = g_LicenseManager.InstalledDate2
                    expiryDt = g_LicenseManager.ExpiredDate2
                End If
            Else
                If g_LicenseManager.CreateTrialLicenseFile(g_LicenseManager.LicenseType, todayDt, expiryDt, False) = False Then
                End If
            End If

            ' The trial file is read once more so the licence manager's state matches whatever
            ' file now exists.
            If g_LicenseManager.IsLicenseFilesExist() = True Then
                g_LicenseManager.ReadTrialLicenseFile()
            End If

        Else
            ' Licensed installs read their licence files instead of trial files.
            g_LicenseManager.ReadLicenseFiles()
        End If


        ' The company-profile result is discarded here in favour of whether the registration file
        ' exists.
        gfieldRegistered = g_LicenseManager.IsRegFileExist()

        If g_DbConnection Is Nothing Then
            ' With no working connection this dialog opens. Its FormClosed handler, set up in
            ' NewDbSetupForm, assigns g_DbConnection only if the entered server logs in.
            Dim frm As XtraFrmSetupforFirst = NewDbSetupForm()
            frm.WindowState = FormWindowState.Normal
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.gbsetup.Text = My.Resources.Msg_LOGIN_SETUP_FIRST_TIME
            frm.BringToFront()

            frm.ShowDialog()
            frm.Dispose()

        End If

        Dim Win As New XtraFrmLogin

        Win.StartPosition = FormStartPosition.CenterParent
        Win.LoadMiniCompanyProfileDetails()

        ' Non-free installs show the login dialog. Free installs call GetExistAdmin and log in
        ' directly, with no dialog.
        If gFCversion = False Then
            Win.ShowDialog()
        Else
            GetExistAdmin()
            Win.LoginToSystem()
        End If

        ' This runs whether or not login succeeded.
        g_ProductArray.ReadValueAfterLoginForms()
        If Win.LoginOK = True Then
            Win.Dispose()
            Win = Nothing
            If g_MainForm Is Nothing Then
                g_MainForm = My.Forms.XtraFrmMain
            End If
            ' Reading My.Forms.XtraFrmMain after its default instance has been disposed yields a
            ' new instance, so a stale disposed form is replaced.
            If g_MainForm.IsDisposed Then
                g_MainForm = My.Forms.XtraFrmMain
            End If

            g_MainForm.StartPosition = FormStartPosition.CenterScreen
            ' The title is the welcome text, the user name in upper case, and the user type.
            g_MainForm.Text = My.Resources.Msg_MAIN_WELLCOME & " " & g_CurrentUser.UserName.ToUpper & ", " & g_CurrentUserType
            g_MainForm.ShowDialog()
            g_MainForm.Dispose()
            g_MainForm = Nothing

        End If

        ' Win is still set only when login failed, because the success path has already disposed
        ' it and set it to Nothing.
        If Not Win Is Nothing Then
            Win.Dispose()
            Win = Nothing
        End If

        End
    End Sub

    Public Sub InitializeModule()
    End Sub

    ''' <summary>
    ''' The database setup dialog (002's) on a connection filled from the saved settings. When it
    ''' closes, the server, sign-in mode, user and password it filled in are saved as the settings
    ''' the program connects with, if they log in, and the connection becomes the program's.
    ''' </summary>
    Public Function NewDbSetupForm() As XtraFrmSetupforFirst
        Dim db As DBsetting = SavedDbSetting()
        Dim frm As New XtraFrmSetupforFirst(db)
        AddHandler frm.FormClosed, Sub(sender As Object, e As FormClosedEventArgs)
                                       ' The handler closes over db, the same object passed to the
                                       ' dialog, so it sees the values the dialog filled in. A
                                       ' blank server or a failed login returns early, leaving the
                                       ' settings and g_DbConnection unchanged.
                                       If db.SQLServerName.Trim = String.Empty OrElse db.LoginDB() Is Nothing Then Return
                                       My.Settings.latest_db_server = db.SQLServerName
                                       My.Settings.authentication_mode = db.DataBaseAuthentication
                                       My.Settings.db_user_name = db.LoginUser
                                       My.Settings.db_user_passwd = db.Password
                                       My.Settings.Save()
                                       g_DbConnection = db
                                   End Sub
        Return frm
    End Function

    ''' <summary>The connection the saved settings describe (server, sign-in mode, user, password).</summary>
    Public Function SavedDbSetting() As DBsetting
        Dim db As New DBsetting
        db.SQLServerName = My.Settings.latest_db_server
        db.DataBaseAuthentication = My.Settings.authentication_mode
        db.LoginUser = My.Settings.db_user_name
        db.Password = My.Settings.db_user_passwd
        ' The database is fixed to master, the SQL Server system database, so the connection test
        ' does not depend on any application database existing.
        db.DatabaseName = "master"
        Return db
    End Function

    Public Sub SetProductEdition()
        ' Matching is exact and case-sensitive. Any other value, including an empty one, leaves
        ' every edition global as it was. Only "BASIC" uses g_strSkinNameFull.
        If My.MySettings.Default.package_module = "BASIC" Then
            g_strSkinName = g_strSkinNameFull
            g_ProductEdition = "Zenrelio Inventory+ (Basic EDITION)"
            g_ModuleSelectedFont = System.Drawing.Color.CornflowerBlue
            g_TreeViewBackColor = System.Drawing.Color.AliceBlue
        ElseIf My.MySettings.Default.package_module = "WH" Then
            g_ProductEdition = "Zenrelio Inventory+ (WH EDITION)"
            g_strSkinName = g_strSkinNameWH
            g_ModuleSelectedFont = System.Drawing.Color.CornflowerBlue
            g_TreeViewBackColor = System.Drawing.Color.AliceBlue
        ElseIf My.MySettings.Default.package_module = "WHPO" Then
            g_ProductEdition = "Zenrelio Inventory+ (WH,PO EDITION)"
            g_strSkinName = g_strSkinNameWH
            g_ModuleSelectedFont = System.Drawing.Color.CornflowerBlue
            g_TreeViewBackColor = System.Drawing.Color.AliceBlue
        ElseIf My.MySettings.Default.package_module = "SA" Then
            g_ProductEdition = "Zenrelio Inventory+ (SA EDITION)"
            g_strSkinName = g_strSkinNameSALE
            g_ModuleSelectedFont = System.Drawing.Color.CornflowerBlue
            g_TreeViewBackColor = System.Drawing.Color.AliceBlue

        ElseIf My.MySettings.Default.package_module = "SA,PO" Then
            g_ProductEdition = "Zenrelio Inventory+ (SA,PO EDITION)"
            g_strSkinName = g_strSkinNameSALE
            g_ModuleSelectedFont = System.Drawing.Color.CornflowerBlue

            g_TreeViewBackColor = System.Drawing.Color.AliceBlue
        End If
    End Sub

    Public Sub ReloadLicenseParams()
        ' A fresh manager is registered with Activation before RunLicenseReader so the reader
        ' fills this instance. gFCversion is then refreshed from the result.
        g_LicenseManager = Nothing
        g_LicenseManager = New Licensing.clsLicenseManager(g_AppCompanyName, g_AppProductName)
        Activation.SetLicenseManager(g_LicenseManager)


        Activation.RunLicenseReader()
        gFCversion = Activation.g_IsFreeVersion


        ' The package module file takes precedence, with ActivateModule as the fallback. Saving
        ' makes the chosen module persist to the next startup before the edition globals are
        ' reapplied.
        If Activation.IsPackageModuleFileThere() Then
            My.Settings.package_module = Activation.ReadPackageModule()
        Else
            My.Settings.package_module = Activation.ActivateModule
        End If
        My.Settings.Save()

        SetProductEdition()

    End Sub

End Module
End Namespace

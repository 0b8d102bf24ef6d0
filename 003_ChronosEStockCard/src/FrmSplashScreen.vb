Imports clsMigrationTools
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports eStockCardCustomReport
Imports Microsoft.SqlServer.Management.Smo.Agent
Imports System.Threading

Partial Public Class FrmSplashScreen
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' A Thread object can be started only once, so each form instance runs the loading sequence at
    ''' most once.
    ''' </summary>
    Dim splashthrd As Thread = New Thread(AddressOf Me.LoadingScreen)

    'Thread-safe method for setting the progress bar's value
    Protected Delegate Sub delegateSetProgressBarValue(ByVal DisplayText As String, ByVal value As Integer)

    ''' <summary>
    ''' Called from the loading thread, which then blocks until the bar and label show the new step,
    ''' e.g. ("Connecting to the database server...", 60).
    ''' </summary>
    Protected Sub SetProgressBarValue(ByVal DisplayText As String, ByVal value As Integer)
        If Me.InvokeRequired Then
            ' We are on the background thread. Must change to the main GUI thread
            ' Now recall this method on the GUI thread.
            Me.Invoke(New delegateSetProgressBarValue(AddressOf SetProgressBarValue), New Object() {DisplayText, value})
            ' The controls may only be changed on the window's thread, so the background call must
            ' stop here once the marshalled call has done the update.
            Return
        End If
        ' If we are on the processes thread, the code will not run before this this point.
        ' Once we change to the GUI thread, we make the value change here.
        Me.LoadingProgressBar.EditValue = value
        Me.lblStatus.Text = DisplayText
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmSplashScreen_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Join(50) waits at most 50 ms per pass and DoEvents keeps messages flowing, so an Invoke
        ' that the loading thread is blocked on can still finish; if the thread was never started,
        ' IsAlive is False and the loop exits at once.
        Do While splashthrd.IsAlive AndAlso Not splashthrd.Join(50)
            Application.DoEvents()
        Loop
    End Sub

    Private Sub FrmSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The progress bar then gets its own skin, and UseDefaultLookAndFeel must be False for
        ' that skin to take effect.
        Common.ApplyDefaultSkin(Me)
        LoadingProgressBar.LookAndFeel.SkinName = g_strSkinName
        LoadingProgressBar.LookAndFeel.UseDefaultLookAndFeel = False

        ' Any package module not listed here gets the same Maroon status text as AMM.
        Select Case My.Settings.package_module
            Case Common.PACKAGE_MODULE_SETTING_AMM
                lblStatus.ForeColor = Color.Maroon
            Case Common.PACKAGE_MODULE_SETTING_MAB, Common.PACKAGE_MODULE_SETTING_MAB_LITE
                lblStatus.ForeColor = Color.White 'review color code
            Case Common.PACKAGE_MODULE_SETTING_MOB, Common.PACKAGE_MODULE_SETTING_MOB_LITE
                lblStatus.ForeColor = Color.White 'review color code
            Case Else
                lblStatus.ForeColor = Color.Maroon
        End Select

        Try
            Version.Text = My.Application.Info.ProductName & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
            Copyright.Text = My.Application.Info.Copyright & " " & My.Application.Info.CompanyName & " " & My.Resources.Msg_LOGIN_ALL_RIGHT_RESERVE

            ' These globals hold the same three version parts as the displayed text, for other
            ' code to read.
            g_ASM_MAJOR = My.Application.Info.Version.Major
            g_ASM_MINOR = My.Application.Info.Version.Minor
            g_ASM_BUILD = My.Application.Info.Version.Build

            ' If an UnauthorizedAccessException is raised before this line, the thread never
            ' starts and closing the form does not wait.
            splashthrd.Start()
        Catch ex As System.UnauthorizedAccessException
            XtraMessageBox.Show(My.Resources.Msg_SPLASHSCREEN_UAUTHORIZED_ACCESS, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' The loading thread: first-run database setup (on the window's thread, it shows a dialog), then
    ''' the connection to the database server; the splash closes when it is done.
    ''' </summary>
    Private Sub LoadingScreen()
        ' The progress steps are 20, 60 and 100; the last one clears the status text.
        SetProgressBarValue("Checking the database settings...", 20)
        ' Invoke blocks the loading thread until the setup dialog closes, so ConnectToDB reads any
        ' settings the dialog saved.
        Me.Invoke(New MethodInvoker(AddressOf ResetSystem))
        SetProgressBarValue("Connecting to the database server...", 60)
        ConnectToDB()
        SetProgressBarValue(String.Empty, 100)
        ' BeginInvoke: FormClosed joins this thread, so the close must not wait for it.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub

    Private Sub ResetSystem()
        ' An empty saved server name marks a first run.
        If My.Settings.latest_db_server.Trim = String.Empty Then
            Dim oNewSetup As XtraFrmSetupforFirst = Global.Startup.modStartup.NewDbSetupForm()
            oNewSetup.WindowState = FormWindowState.Normal
            oNewSetup.StartPosition = FormStartPosition.CenterScreen
            oNewSetup.gbsetup.Text = My.Resources.Msg_LOGIN_SETUP_FIRST_TIME
            oNewSetup.BringToFront()
            oNewSetup.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            oNewSetup.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after a login succeeds and g_odb_setting is set. Otherwise it shows a
    ''' message box and returns False.
    ''' </summary>
    Private Function ConnectToDB() As Boolean
        Dim strKey As String = LicensingTool.GenKey()
        If Not LicensingTool.UseLocalInstance Then
            'ok-->Go ahead to connect to sql
            'First time running the application-->To resetup database info.
            'run a quick check
            Try
                ' With no saved server but the application's local instance present, a login as
                ' "sa" to master on ".\instance" is tried. Its settings are saved only if the
                ' login works.
                If My.Settings.latest_db_server.Trim = String.Empty AndAlso LicensingTool.IsInstanceExist(g_ApplocalInstanceName) Then
                    Dim tmpdb As New DBsetting
                    tmpdb.SQLServerName = ".\" & g_ApplocalInstanceName
                    tmpdb.DataBaseAuthentication = "SQL"
                    tmpdb.LoginUser = "sa"
                    tmpdb.Password = "<sa-password>"
                    tmpdb.DatabaseName = "master"

                    ' A Nothing result from LoginDB means the login failed. The settings stay
                    ' empty and the check below reports it.
                    If tmpdb.LoginDB Is Nothing Then
                        tmpdb = Nothing
                    Else
                        My.Settings.latest_db_server = ".\" & g_ApplocalInstanceName
                        My.Settings.db_user_name = "sa"
                        My.Settings.db_user_passwd = "<sa-password>"
                        My.Settings.authentication_mode = "SQL"
                        My.Settings.Save()
                        tmpdb = Nothing
                    End If
                End If

            Catch ex As System.UnauthorizedAccessException
                XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_exception_UnauthorizedAccessException, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try

            ' Still empty after the automatic attempt, so there is nothing to connect to.
            If My.Settings.latest_db_server.Trim = String.Empty Then
                XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_SETUP_NO_DB_SERVER_INFO, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False

            End If


            ' The saved settings always connect to master first.
            Dim odb As New DBsetting
            odb.SQLServerName = My.Settings.latest_db_server
            odb.DataBaseAuthentication = My.Settings.authentication_mode
            odb.LoginUser = My.Settings.db_user_name
            odb.Password = My.Settings.db_user_passwd
            'dynamic change
            odb.DatabaseName = "master"
            'connection routine, 1 way only
            If odb.LoginDB Is Nothing Then
                XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & My.Settings.latest_db_server, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            Else 'success
                ' The culture is set only for "en". For any other language g_oWinFormCulture keeps
                ' its existing value.
                If My.Settings.language = "en" Then
                    g_oWinFormCulture = New System.Globalization.CultureInfo("en-US")
                End If
                ' The rest of the application connects through this shared setting.
                g_odb_setting = odb
                Return True
            End If
        Else
            Try
                'instance exist-->MS SQL Installed properly
                'Work out the name of the instance.
                If LicensingTool.IsInstanceExist(g_ApplocalInstanceName) Then

                    'check default mac server
                    Dim tmpdb As New DBsetting
                    ' This branch names the instance with the machine name rather than ".".
                    tmpdb.SQLServerName = System.Environment.MachineName & "\" & g_ApplocalInstanceName
                    tmpdb.DataBaseAuthentication = "SQL"
                    tmpdb.LoginUser = "sa"
                    tmpdb.Password = "<sa-password>"
                    tmpdb.DatabaseName = "master"

                    If tmpdb.LoginDB Is Nothing Then
                        tmpdb = Nothing
                        XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & System.Environment.MachineName & "\" & g_ApplocalInstanceName, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False
                    Else
                        ' With a demo licence the connection settings are not saved, so this
                        ' detection runs again on each start, while this session still gets the
                        ' connection through g_odb_setting.
                        If LicensingTool.EA_SL.LicenseType <> LICENSE_TYPE_DEMO Then
                            My.Settings.latest_db_server = System.Environment.MachineName & "\" & g_ApplocalInstanceName
                            My.Settings.db_user_name = "sa"
                            My.Settings.db_user_passwd = "<sa-password>"
                            My.Settings.authentication_mode = "SQL"
                            My.Settings.Save()
                        End If


                    End If
                    ' This is reached only after a successful login, because the failed login has
                    ' already returned False.
                    g_odb_setting = tmpdb
                    tmpdb = Nothing

                Else
                    ' The application's local instance was not found, so no connection is
                    ' attempted.
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SETUP_FAILED_NO_MS_SQL_SERVER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If

            Catch ex As System.UnauthorizedAccessException
                XtraMessageBox.Show(DefaultLookAndFeel1.LookAndFeel, My.Resources.Msg_exception_UnauthorizedAccessException, My.Resources.Msg_Title_Critical, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End Try
            Return True
        End If
    End Function
End Class

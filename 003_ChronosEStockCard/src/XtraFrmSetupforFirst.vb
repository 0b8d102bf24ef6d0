' Collects and checks the SQL Server connection settings the first time the program is set up. On
' load it lists the matching local instance from the registry, adds a "browse for more" entry and
' fills the fields from saved settings. Choosing the browse entry runs a server browser and keeps
' its result in myResult, which Connect reads later to set the standalone flag. Connect writes the
' fields into My.Settings and tests a login through a DBsetting object. Only when that test
' succeeds does it store the object, save the settings and close the form.
Imports Microsoft.Win32
Imports DevExpress.XtraEditors

Public Class XtraFrmSetupforFirst
    ''' <summary>
    ''' Stays Nothing until the browse entry has been used; Connect treats Nothing as a standalone
    ''' setup.
    ''' </summary>
    Dim myResult As BrowseForSqlServerResult
    Sub New()
        InitializeComponent()
    End Sub

    Private Sub XtraFrmSetupforFirst_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Me.Activate()
    End Sub

    Private Sub cmdConnect_Click(sender As System.Object, e As System.EventArgs) Handles cmdConnect.Click

        ' A blank server box leaves the previously saved server name in place.
        If cmbLocalSqlServerInstance.Text.Trim <> String.Empty Then
            My.Settings.latest_db_server = cmbLocalSqlServerInstance.Text.Trim
        End If

        If Not (myResult Is Nothing) Then
            If myResult.nLocalServer Then
                My.Settings.standalone = True
            Else
                My.Settings.standalone = False
            End If
        Else
            My.Settings.standalone = True
        End If

        ' Index 0 is SQL authentication, where blank user or password values overwrite the saved
        ' ones. In Windows mode the saved values are kept unless the fields hold text.
        If cmbAuthenticationMode.SelectedIndex = 0 Then
            My.Settings.authentication_mode = "SQL"
            My.Settings.db_user_name = cmbUser.Text.Trim
            My.Settings.db_user_passwd = txtPassword.Text.Trim
        Else
            My.Settings.authentication_mode = "WINDOWS"
            If cmbUser.Text.Trim <> String.Empty Then
                My.Settings.db_user_name = cmbUser.Text.Trim
            End If

            If txtPassword.Text.Trim <> String.Empty Then
                My.Settings.db_user_passwd = txtPassword.Text.Trim
            End If
        End If

        Dim FrmSetup1 As New DBsetting


        FrmSetup1.DatabaseName = "htw"
        FrmSetup1.SQLServerName = cmbLocalSqlServerInstance.Text

        FrmSetup1.DataBaseAuthentication = My.Settings.authentication_mode

        FrmSetup1.LoginUser = cmbUser.Text.Trim

        FrmSetup1.Password = txtPassword.Text()


        ' TestLogin returns "OK" on success; any other string is shown to the user as the error
        ' detail.
        Dim rStr As String

        Me.Cursor = Cursors.WaitCursor

        rStr = FrmSetup1.TestLogin()

        Me.Cursor = Cursors.Default

        ' On failure the My.Settings values assigned above stay changed in memory but are not
        ' saved, and the form stays open for another try.
        If (rStr <> "OK") Then

            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_SETUP_FAIL_CONN_TO_SERVER & cmbLocalSqlServerInstance.Text & vbCrLf & rStr, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Reached only after a successful login test, so a stored DBsetting and the saved settings
        ' always come from a tested connection.
        ProgramSettingFile.DBSetting = FrmSetup1

        My.Settings.Save()

        Me.Close()

    End Sub

    Private Sub GetListOfLocalSqlInstance()

        ' Reads the InstalledInstances multi-string value under the subkey from
        ' ProgramSettingFile. Only the instance whose name equals localSQLInstanceRegName is
        ' listed, as MACHINE\instance.
        Dim regSubKey As String = ProgramSettingFile.getSqlEnumRegSubKey
        Dim regKey As RegistryKey

        regKey = Registry.LocalMachine.OpenSubKey(regSubKey)

        If Not (regKey Is Nothing) Then

            Dim rInstance As String() = DirectCast(regKey.GetValue("InstalledInstances"), String())

            If Not (rInstance Is Nothing) Then
                If rInstance.Length > 0 Then
                    ' The list is cleared only when the registry gives at least one instance, so a
                    ' missing key or value leaves the items unchanged.
                    cmbLocalSqlServerInstance.Items.Clear()
                    For Each rVal As String In rInstance
                        If (rVal = ProgramSettingFile.localSQLInstanceRegName) Then
                            cmbLocalSqlServerInstance.Items.Add(System.Environment.MachineName & "\" & rVal)
                        End If
                    Next
                End If
            End If
            regKey.Close()
        End If
    End Sub

    Private Sub XtraFrmSetupforFirst_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Common.ApplyDefaultSkin(Me)

        Common.setActiveBackColor(Me)

        Dim locChronos As clsChronosLocalization


        locChronos = New clsChronosLocalization(Me, False)

        locChronos.Localize()

        ' The browse entry is added after the registry entries, so it stays last in the list.
        GetListOfLocalSqlInstance()
        cmbLocalSqlServerInstance.Items.Add(My.Resources.Msg_SETUP_BROWSE_FOR_MORE)

        cmbLocalSqlServerInstance.Text = My.Settings.latest_db_server

        If My.Settings.authentication_mode = "WINDOWS" Then
            cmbAuthenticationMode.SelectedIndex = 1
        Else
            cmbAuthenticationMode.SelectedIndex = 0
        End If

        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to enable or disable the fields. It also fills in a default user, which
        ' the saved user name below then replaces when one exists.
        cmbAuthenticationMode_SelectionChangeCommitted(Me, Nothing)

        If My.Settings.db_user_name.ToString <> String.Empty Then
            cmbUser.Text = My.Settings.db_user_name
        End If


    End Sub


    Private Sub cmbLocalSqlServerInstance_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLocalSqlServerInstance.SelectionChangeCommitted

        ' Compares the trimmed item text with the browse entry's resource text; other entries need
        ' no action here.
        If cmbLocalSqlServerInstance.SelectedItem.ToString.Trim = My.Resources.Msg_SETUP_BROWSE_FOR_MORE Then

            myResult = CBrowseForSQLServer.BrowseForSQLServer()

            If Not myResult.bCancel Then
                If myResult.strServerName.Trim <> String.Empty Then


                    ' A newly browsed server goes to the top of the list, and is inserted only
                    ' once however often it is picked.
                    If Not cmbLocalSqlServerInstance.Items.Contains(myResult.strServerName) Then
                        cmbLocalSqlServerInstance.Items.Insert(0, myResult.strServerName)
                    End If

                    cmbLocalSqlServerInstance.SelectedItem = myResult.strServerName

                    cmbLocalSqlServerInstance.Text = myResult.strServerName

                End If
            End If
        End If

    End Sub

    Private Sub cmbAuthenticationMode_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAuthenticationMode.SelectionChangeCommitted

        If cmbAuthenticationMode.SelectedItem.ToString.StartsWith("SQL") Then
            cmbUser.Enabled = True
            cmbUser.Text = "sa"
            txtPassword.Enabled = True
            txtPassword.Text = My.Settings.db_user_passwd
        Else
            cmbUser.Text = My.Computer.Name & "\" & System.Environment.UserName
            cmbUser.Enabled = False
            txtPassword.Enabled = False
            txtPassword.Text = String.Empty
        End If

    End Sub



    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click

        ' Both branches close the form, so the group box caption does not change the result.
        If gbsetup.Text = My.Resources.String_FrmSetupforFirst_gbsetup_Text Then
            Close()
        Else
            Close()
        End If

    End Sub

    ''' <summary>
    ''' The focused button is shown larger and bold, and the matching LostFocus handler restores the
    ''' regular 8.25-point font.
    ''' </summary>
    Private Sub cmdCancel_GotFocus(sender As Object, e As System.EventArgs) Handles cmdCancel.GotFocus
        cmdCancel.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    End Sub


    Private Sub cmdCancel_LostFocus(sender As Object, e As System.EventArgs) Handles cmdCancel.LostFocus
        cmdCancel.Appearance.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub cmdConnect_GotFocus(sender As Object, e As System.EventArgs) Handles cmdConnect.GotFocus
        cmdConnect.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub cmdConnect_LostFocus(sender As Object, e As System.EventArgs) Handles cmdConnect.LostFocus
        cmdConnect.Appearance.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class

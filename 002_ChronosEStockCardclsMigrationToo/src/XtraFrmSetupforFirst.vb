' Lets a user pick a SQL Server instance and authentication mode, test a login to the eStock
' database, and on success log in and save application settings. On load, the instance list is
' filled from the registry plus a browse entry, and the fields are seeded from the DBsetting given
' to the constructor. Picking the browse entry opens a server browser, and changing the
' authentication mode resets the user and password fields. Connect copies the fields into the held
' DBsetting, tests a fresh DBsetting built from the same fields, and restores the held one if the
' test does not return "OK".
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports DevExpress.XtraEditors


Public Class XtraFrmSetupforFirst

    ''' <summary>
    ''' Holds the last server browser result; it is only read right after being set in the instance
    ''' selection handler.
    ''' </summary>
    Private m_browseforsqlserverresult As BrowseForSqlServerResult
 
    ''' <summary>
    ''' Set by the constructor; every handler dereferences it, so it must not be Nothing once the
    ''' form loads.
    ''' </summary>
    Private m_dbset As DBsetting = Nothing

    ''' <summary>
    ''' Calls Activate again each time the form is activated.
    ''' </summary>
    Private Sub XtraFrmSetupforFirst_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Activate()
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdConnect.Click
        ' The old values are kept so that a failed login test can put the held DBsetting back as
        ' it was.
        Dim oldServerName = m_dbset.SQLServerName
        Dim oldAuthentication = m_dbset.DataBaseAuthentication
        Dim oldLoginUser = m_dbset.LoginUser
        Dim oldPassword = m_dbset.Password
        ' A blank instance text keeps the current server name.
        If cmbLocalSqlServerInstance.Text.Trim() <> String.Empty Then
            m_dbset.SQLServerName = cmbLocalSqlServerInstance.Text.Trim()
        End If

        If cmbAuthenticationMode.SelectedIndex = 0 Then
            m_dbset.DataBaseAuthentication = "WIN"
            m_dbset.LoginUser = cmbUser.Text.Trim()
            m_dbset.Password = txtPassword.Text.Trim()
        Else
            m_dbset.DataBaseAuthentication = "SQL"
            If (cmbUser.Text.Trim() <> String.Empty) Then
                m_dbset.LoginUser = cmbUser.Text.Trim()
            End If

            If (txtPassword.Text.Trim() <> String.Empty) Then
                m_dbset.Password = txtPassword.Text.Trim()
            End If

        End If

        ' The test runs on a new DBsetting with the database fixed to "eStock"; it takes the
        ' untrimmed instance text and password, unlike the trimmed values stored above.
        Dim DB As New DBsetting
        DB.DatabaseName = "eStock"
        DB.SQLServerName = cmbLocalSqlServerInstance.Text
        DB.LoginUser = cmbUser.Text.Trim()
        DB.Password = txtPassword.Text
        Cursor = Cursors.WaitCursor
        Dim msg As String = DB.TestLogin()
        Me.Cursor = Cursors.Default
        ' Any message other than exactly "OK" counts as failure and is shown together with the
        ' server name.
        If (msg <> "OK") Then
            m_dbset.SQLServerName = oldServerName
            m_dbset.DataBaseAuthentication = oldAuthentication
            m_dbset.LoginUser = oldLoginUser
            m_dbset.Password = oldPassword
            XtraMessageBox.Show(Me.LookAndFeel, "Failed to connect to server." + cmbLocalSqlServerInstance.Text + " " & vbCrLf & msg, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If

        ' On success the held reference is replaced by the tested object, which is the one logged
        ' in.
        m_dbset = DB
        m_dbset.LoginDB()
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub getLocalSqlServerInstance()
        ' Reads the multi-string InstalledInstances value under the SQL Server key of HKLM; the
        ' list is left alone if the key or value is missing or empty.
        Dim localMachineRegistryKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server")
        If localMachineRegistryKey IsNot Nothing Then 'If SOFTWARE\Microsoft\Microsoft SQL Server exists 
            Dim installedInstances As String() = DirectCast(localMachineRegistryKey.GetValue("InstalledInstances"), String())
            If installedInstances IsNot Nothing AndAlso installedInstances.Length > 0 Then 'If InstalledInstances value exists within SOFTWARE\Microsoft\Microsoft SQL Server and there is atleast one value in this multistring value 
                cmbLocalSqlServerInstance.Items.Clear()
                For Each sqlInstanceName As String In installedInstances
                    ' Only the instance named by g_DBInstanceName is listed, qualified with the
                    ' machine name: instance "X" on machine "PC1" becomes "PC1\X".
                    If (sqlInstanceName = g_DBInstanceName) Then
                        cmbLocalSqlServerInstance.Items.Add(Environment.MachineName & "\" & sqlInstanceName)
                    End If
                Next
            End If
            localMachineRegistryKey.Close()
        End If
    End Sub

    Private Sub XtraFrmSetupforFirst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getLocalSqlServerInstance()
        ' Added after the registry instances, so the browse entry is the last item.
        cmbLocalSqlServerInstance.Items.Add("<Browse for more>....")
        cmbLocalSqlServerInstance.Text = m_dbset.SQLServerName
        If m_dbset.DataBaseAuthentication = "SQL" Then
            cmbAuthenticationMode.SelectedIndex = 1
        Else
            cmbAuthenticationMode.SelectedIndex = 0 'atau "WIN"
        End If

        ' Called directly so the user and password fields match the mode before the stored user
        ' name is restored; the handler ignores its arguments, so Nothing is passed.
        cmbAuthenticationMode_SelectionChangeCommitted(Me, Nothing)
        If (m_dbset.LoginUser.ToString() <> String.Empty) Then
            cmbUser.Text = m_dbset.LoginUser
        End If

    End Sub


    Private Sub cmbLocalSqlServerInstance_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLocalSqlServerInstance.SelectionChangeCommitted
        ' Compared after trimming, against the same text added on load.
        If (cmbLocalSqlServerInstance.SelectedItem.ToString().Trim() = "<Browse for more>....") Then
            m_browseforsqlserverresult = CBrowseForSQLServer.BrowseForSQLServer()
            If Not m_browseforsqlserverresult.bCancel AndAlso m_browseforsqlserverresult.strServerName.Trim() <> String.Empty Then
                ' A browsed server not yet listed is inserted at the top and selected; on cancel
                ' or an empty name the text reverts to the stored server name.
                If Not cmbLocalSqlServerInstance.Items.Contains(m_browseforsqlserverresult.strServerName) Then
                    cmbLocalSqlServerInstance.Items.Insert(0, m_browseforsqlserverresult.strServerName)
                End If
                cmbLocalSqlServerInstance.SelectedItem = m_browseforsqlserverresult.strServerName
                cmbLocalSqlServerInstance.Text = m_browseforsqlserverresult.strServerName
            Else
                cmbLocalSqlServerInstance.Text = m_dbset.SQLServerName
            End If
        End If
    End Sub

    Private Sub cmbAuthenticationMode_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAuthenticationMode.SelectionChangeCommitted
        ' Only the first letter of the selected item decides the mode.
        If cmbAuthenticationMode.SelectedItem.ToString().StartsWith("S") Then ' sql server auth
            cmbUser.Enabled = True
            cmbUser.Text = "sa"
            txtPassword.Enabled = True
            txtPassword.Text = "<PASSWORD>"
        Else
            ' Windows mode shows the current machine and user name but disables editing and clears
            ' the password.
            cmbUser.Text = My.Computer.Name & "\" & Environment.UserName
            cmbUser.Enabled = False
            txtPassword.Enabled = False
            txtPassword.Text = String.Empty
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        If (gbsetup.Text = "Setup for first time") Then
            Me.Close()
        Else
            Me.Close()
        End If
        
    End Sub

    Private Sub cmdCancel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.GotFocus
        ' Focus shows the button bold at 9 pt; losing focus returns it to 8.25 pt regular.
        cmdCancel.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub cmdCancel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.LostFocus
        cmdCancel.Appearance.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    End Sub


    Private Sub cmdConnect_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConnect.GotFocus
        cmdConnect.Appearance.Font = New Font("Tahoma", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    End Sub

    Private Sub cmdConnect_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConnect.LostFocus
        cmdConnect.Appearance.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

    End Sub

    ''' <summary>
    ''' The given DBsetting is the one that Connect edits and restores.
    ''' </summary>
    Public Sub New(ByVal dbset As DBsetting)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_dbset = dbset
    End Sub

    ''' <summary>
    ''' 003's first-run and "DB setup" use: the dialog edits a DBsetting of its own.
    ''' </summary>
    Public Sub New()
        Me.New(New DBsetting)
    End Sub

End Class

' Tracks a Windows Mobile device through a RemoteDeviceManager and keeps the form's labels and
' buttons in step with its connection state and installed files. Connection events store the
' current device in newDev, then marshal DisplayDevStatus onto the form's thread. DisplayDevStatus
' and bIseStockCe both read newDev, so it must be set before a True status is shown. On load, the
' form lists the host's IP addresses, applies saved settings, checks the licence, SQL and IIS, and
' enables server controls only when a server is present.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Devices

Partial Public Class XtraFrmPDACenter
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Kept for the form's lifetime so its event handlers stay attached. It stays Nothing if
    ''' construction failed.
    ''' </summary>
    Private deviceMan As RemoteDeviceManager
    ''' <summary>
    ''' Shared device handle. Each writer disposes the previous handle before replacing it, so only
    ''' one handle is open at a time.
    ''' </summary>
    Private newDev As RemoteDevice
    Private isImport As Boolean
    Dim myConnString As String = myFunctions.ConnectionString
    Dim SetupFileName As String = "setup.exe"
    Dim sFileName As String = "eStock"
    Dim myFile As String = "eStockStarter.exe"
    ''' <summary>
    ''' Built from the working directory at form construction, so it follows whatever
    ''' CurrentDirectory is at that moment.
    ''' </summary>
    Private newDevFile As String = System.Environment.CurrentDirectory.ToString & "\MLicense\NewDevice.lic"
    Dim mySendDBDS As New DataSet
    Dim dtSendData As New DataSet
    Dim myForwardData As New DataSet
    Dim DSLoadData As New DataSet
    Dim dsReceiveData As New DataSet
    Dim mDatabase As New Database
    Dim oSqlConnection As System.Data.SqlClient.SqlConnection = Nothing

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub LoadRemoteDeviceMan()
        ' If the manager cannot be created, the catch shows a message and leaves deviceMan
        ' Nothing. The check below then ends the method without touching newDev.
        Try
            deviceMan = New RemoteDeviceManager()
            AddHandler deviceMan.DeviceConnected, AddressOf deviceConnected
            AddHandler deviceMan.DeviceDisconnected, AddressOf deviceMan_DeviceDisconnected
        Catch ex As Exception
            MsgBox("Error: You must install the Windows Mobile Device Center Installer for your computer to sync with the device.", MsgBoxStyle.OkOnly)
        End Try
        If deviceMan Is Nothing Then
            Exit Sub
        End If

        If Not Me.newDev Is Nothing Then
            Me.newDev.Dispose()
            Me.newDev = Nothing
        End If
        ' Nothing when no device is attached, which selects the disconnected status below.
        Me.newDev = deviceMan.Devices.FirstConnectedDevice
        If (Not Me.newDev Is Nothing) Then
            ' Invoke runs DisplayDevStatus on the thread that owns the form's controls and waits
            ' for it to finish.
            Me.Invoke(New BoolMethod(AddressOf DisplayDevStatus), True)
        Else
            Me.Invoke(New BoolMethod(AddressOf DisplayDevStatus), False)
        End If
    End Sub

    ''' <summary>
    ''' The event refreshes newDev from the first connected device before DisplayDevStatus reads it.
    ''' The previous handle is disposed first.
    ''' </summary>
    Private Sub deviceConnected(ByVal sender As Object, ByVal e As EventArgs)
        If Not Me.newDev Is Nothing Then
            Me.newDev.Dispose()
            Me.newDev = Nothing
        End If
        Me.newDev = deviceMan.Devices.FirstConnectedDevice
        Me.Invoke(New BoolMethod(AddressOf DisplayDevStatus), Not Me.newDev Is Nothing)
    End Sub
    Private Sub deviceMan_DeviceDisconnected(ByVal sender As Object, ByVal e As EventArgs)
        ' newDev is not cleared here. Only the display is reset, and the handle is replaced on the
        ' next connect or load.
        Me.Invoke(New BoolMethod(AddressOf DisplayDevStatus), False)

    End Sub

    Private Sub DisplayDevStatus(ByVal isConnected As Boolean)
        If isConnected Then
            ' Dereferences newDev, so True must only be passed after newDev has been assigned a
            ' device.
            Me.lblNewDev2.Text = Me.newDev.Name
            Me.lblNewDevStatus2.Text = "Connected"
            If IsSQLCEExist() Then
                btnSync.Enabled = True
            Else
                btnSync.Enabled = False
            End If
            ' Only the connected branch queries the device for installed files. The disconnected
            ' branch just clears the label.
            CheckeStockMobileInstallation()
        Else
            Me.lblNewDev2.Text = "Not Found"
            Me.lblNewDevStatus2.Text = "Disconnected"
            Me.lblIseStockInstalled2.Text = String.Empty
            btnSync.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' True exactly when myFunctions.IsFileExist reports eStockCard.exe. The result gates btnSync.
    ''' </summary>
    Public Function IsSQLCEExist() As Boolean
        Dim myFilePath As String = String.Empty
        Dim bExist As Boolean = False
        myFilePath = "\eStockCard\eStockCard.exe"
        If myFunctions.IsFileExist(myFilePath) Then
            bExist = True
        Else
            bExist = False
        End If
        Return bExist
    End Function
    Public Function IsMobileSyncExist() As Boolean
        Dim myFilePath As String = String.Empty
        Dim bExist As Boolean = False
        ' On Windows 6 or later, the v1.0\Bin location is checked. Older versions use a flat Sync
        ' Framework folder.
        If myFunctions.WindowsVerNo >= 6 Then
            Dim progFiles As String = System.Environment.GetEnvironmentVariable("ProgramFiles(x86)")
            ' ProgramFiles(x86) only exists on 64-bit Windows. On 32-bit Windows the variable is
            ' empty, so the normal Program Files folder is used.
            If String.IsNullOrEmpty(progFiles) Then
                progFiles = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            End If
            myFilePath = progFiles & "\Microsoft Sync Framework\v1.0\Bin\Microsoft.Synchronization.dll"
            If myFunctions.IsFileExist(myFilePath) Then
                bExist = True
            Else
                bExist = False
            End If
        Else
            myFilePath = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Microsoft Sync Framework\Synchronization.dll"
            If myFunctions.IsFileExist(myFilePath) Then
                bExist = True
            Else
                bExist = False
            End If
        End If

        Return bExist
    End Function

    Public Sub CheckeStockMobileInstallation()
        If bIseStockCe() Then
            Me.lblIseStockInstalled2.Text = "Installed"
            btnInstalleStock.Enabled = False
        Else
            Me.lblIseStockInstalled2.Text = "Not Installed"
            btnInstalleStock.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' If newDev is Nothing, the function falls through and returns the Boolean default, False, so
    ''' the label reads Not Installed and the install button is enabled.
    ''' </summary>
    Private Function bIseStockCe() As Boolean
        If Me.newDev IsNot Nothing Then
            ' The path is the device's Program Files folder, then DRIVE_LETTER, then "eStock", a
            ' backslash and "eStockStarter.exe". It is checked on the device, not on the desktop.
            If RemoteFile.Exists(Me.newDev, Me.newDev.GetFolderPath(SpecialFolder.ProgramFiles) & DRIVE_LETTER & sFileName & "\" & myFile) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function
    Private Sub XtraFrmPDACenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmbIP.Properties.Items.Clear()
        Dim strHostName As String = System.Net.Dns.GetHostName()
        Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
        ' Every address for the host name is added, IPv4 and IPv6 alike.
        For Each ipheal As System.Net.IPAddress In iphe.AddressList
            Me.cmbIP.Properties.Items.Add(ipheal.ToString())
        Next ipheal
        ShowStatus()
    End Sub
    Private Sub ShowStatus()
        Dim myConfig As Config
        Common.ApplyDefaultSkin(Me)
        Common.setActiveBackColor(Me)
        ' A saved ServerIP replaces the combo text after the list is filled. When no config is
        ' read, the fields keep their defaults.
        myConfig = ReadConfig()
        If Not myConfig Is Nothing Then
            Me.cmbIP.Text = myConfig.ServerIP
            Me.txtURL.Text = myConfig.WebServiceURL
            Me.chkEncrypt.Checked = myConfig.EncryptVal
        End If

        ' Sync stays off until a connected device with the required file enables it.
        btnSync.Enabled = False
        CheckUserComputerlicense()
        ShowSQL()
        ShowIIS()
        DisableControl()
    End Sub

    Private Sub DisableControl()
        ' Without a server, every server-related label and the server install button are disabled,
        ' and the version and status texts are blanked.
        If myFunctions.IsServerExist = False Then
            Me.lblServerConf.Enabled = False
            Me.lblIISConf.Enabled = False
            Me.lblIISVer.Text = String.Empty
            Me.lblWebService.Enabled = False
            Me.lblWebStat.Text = String.Empty
            Me.lblWebStat.Enabled = False
            Me.lblIISVer.Enabled = False
            Me.btnInstallServer.Enabled = False
        Else
            Me.lblServerConf.Enabled = True
            Me.lblIISConf.Enabled = True
            Me.lblIISVer.Enabled = True
            Me.lblWebService.Enabled = True
            Me.lblWebStat.Enabled = True
            Me.lblIISVer.Enabled = True
            Me.btnInstallServer.Enabled = True

            Dim bIIS As Boolean = False
            Dim bWS As Boolean = False

            ' An empty string from GetIISVer means no IIS. The version is fetched again at display
            ' time.
            If myFunctions.GetIISVer = String.Empty Then
                bIIS = False
            Else
                bIIS = True
            End If

            ' The web-service label text depends only on whether IsFileExist finds the sqldmo.dll
            ' path.
            If myFunctions.IsFileExist("\SQLDMO\sqldmo.dll") = False Then
                bWS = False
            Else
                bWS = True
            End If
            Select Case bIIS
                Case True
                    Me.lblIISVer.Text = myFunctions.GetIISVer()
                Case False
                    Me.lblIISVer.Text = "No IIS"
            End Select
            Select Case bWS
                Case True
                    Me.lblWebStat.Text = "Web service installed"
                Case False
                    Me.lblWebStat.Text = "Web service is not installed in C:\inetpub\wwwroot"
            End Select
        End If
    End Sub

End Class

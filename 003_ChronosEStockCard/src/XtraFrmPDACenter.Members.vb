Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Win32

Partial Public Class XtraFrmPDACenter

    ''' <summary>The PC's facts the status page shows (database, files, Windows, IIS).</summary>
    Private Shared ReadOnly myFunctions As New PDAHostFunctions

    ''' <summary>Separator between the device's program folder and the eStock folder on it.</summary>
    Private Const DRIVE_LETTER As String = "\"

    ''' <summary>The company database the handheld settings and licences are kept in.</summary>
    Private ReadOnly Property sConnStr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company the settings are saved for.</summary>
    Private ReadOnly Property sCompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The program's folder: the database file and web.config sent to the device are built there.</summary>
    Private ReadOnly Property ProgramDir As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>Processor type of this PC ("X86" or "X64"): it picks the server installer.</summary>
    Private ReadOnly Property G_sOSType As String
        Get
            Return clsTools.ProcessorArchitecture
        End Get
    End Property

    ''' <summary>Major version of the database server (0 when it can't be reached): it picks the server installer.</summary>
    Private ReadOnly Property G_oSQLVersion As Integer
        Get
            Try
                Using conn As New SqlConnection(g_DbConnection.DBConnectionString)
                    conn.Open()
                    Return New Version(conn.ServerVersion).Major
                End Using
            Catch ex As Exception
                Return 0
            End Try
        End Get
    End Property

    Private Function FileExist(ByVal strFile As String) As Boolean
        Return File.Exists(strFile)
    End Function

    ''' <summary>A text of the program's resources by its name; a name with no text gives itself.</summary>
    Private Function GetResource(ByVal strName As String) As String
        Dim text As String = My.Resources.ResourceManager.GetString(strName, My.Resources.Culture)
        Return If(String.IsNullOrEmpty(text), strName, text)
    End Function

    ''' <summary>
    ''' Each column of the settings table as text (in_pda reads "True" or "False"), so the grids show
    ''' and save the values the same way. Nothing when there is no table.
    ''' </summary>
    Private Function ConvertTableColumnToNVARCHAR(ByVal ds As DataSet) As DataTable
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return Nothing
        Dim source As DataTable = ds.Tables(0)
        Dim result As New DataTable(source.TableName)
        For Each col As DataColumn In source.Columns
            result.Columns.Add(col.ColumnName, GetType(String))
        Next
        For Each row As DataRow In source.Rows
            Dim values(source.Columns.Count - 1) As Object
            For i As Integer = 0 To source.Columns.Count - 1
                values(i) = If(row.IsNull(i), CObj(DBNull.Value), CObj(row(i).ToString))
            Next
            result.Rows.Add(values)
        Next
        Return result
    End Function

    ''' <summary>Shows the registered handhelds and their licences.</summary>
    Private Sub CheckUserComputerlicense()
        LoadDeviceManager()
    End Sub

    ''' <summary>Shows whether SQL Server Compact and the device sync are installed on this PC.</summary>
    Private Sub ShowSQL()
        CheckInstallationStatus()
    End Sub

    ''' <summary>Shows the IIS version of this PC, which hosts the mobile web service.</summary>
    Private Sub ShowIIS()
        Dim version As String = myFunctions.GetIISVer
        Me.lblIISVer.Text = If(version = String.Empty, "No IIS", version)
    End Sub

    ''' <summary>Looks for the handheld again and shows its state.</summary>
    Private Sub ChkDevStatus()
        LoadRemoteDeviceMan()
    End Sub

    ''' <summary>Reads the settings, the registered devices and the installation state again.</summary>
    Private Sub RefreshData()
        LoadSettings()
        LoadDeviceManager()
        CheckInstallationStatus()
    End Sub

    ''' <summary>After the desktop prerequisites are installed, installs the handheld components.</summary>
    Private Sub ContinueSetup()
        InstallPDAComponents("ch")
        CheckInstallationStatus()
    End Sub

    ''' <summary>
    ''' Runs the installer of one component (a file of the program's EXEs folder) and tells the user
    ''' how it went; the installation state is shown again afterwards.
    ''' </summary>
    Private Sub ProcesseStockComponent(ByVal strComponent As String)
        Dim strInfo As String = String.Empty
        If clsTools.Run_Installer(strComponent, strInfo, Path.Combine(Environment.CurrentDirectory, "EXEs")) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Complete install " & strComponent, "Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, "Failure install:" & strComponent & " " & strInfo, "Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        CheckInstallationStatus()
    End Sub

    ''' <summary>Facts of this PC that the PDA centre checks.</summary>
    Private NotInheritable Class PDAHostFunctions

        ''' <summary>Connection string of the company database.</summary>
        Public ReadOnly Property ConnectionString As String
            Get
                If g_DbConnection Is Nothing Then Return String.Empty
                Return g_DbConnection.DBConnectionString
            End Get
        End Property

        Public Function IsFileExist(ByVal strFile As String) As Boolean
            Return File.Exists(strFile)
        End Function

        ''' <summary>Major version of Windows.</summary>
        Public ReadOnly Property WindowsVerNo As Integer
            Get
                Return Environment.OSVersion.Version.Major
            End Get
        End Property

        ''' <summary>True when this PC runs the database server (the web service is installed there).</summary>
        Public ReadOnly Property IsServerExist As Boolean
            Get
                Return g_IsServer
            End Get
        End Property

        ''' <summary>Version of IIS on this PC ("7.5"), empty when IIS is not installed.</summary>
        Public Function GetIISVer() As String
            Try
                Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\InetStp")
                    If key Is Nothing Then Return String.Empty
                    Dim major As Object = key.GetValue("MajorVersion")
                    If major Is Nothing Then Return String.Empty
                    Return major.ToString & "." & If(key.GetValue("MinorVersion"), 0).ToString
                End Using
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function
    End Class

End Class

Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts stubs/SqlServer (the SQL Server stand-in) on a free loopback port with a fresh data
''' folder, and stops it on Dispose. With browser:=True it also answers SQL Browser on UDP 1434,
''' so LOCALHOST\ESTOCKCARD3 resolves to it (only one such instance at a time).
''' </summary>
Public Class SqlServerStandIn
    Implements IDisposable

    Public Shared ReadOnly RepoRoot As String = FindRepoRoot()

    Private ReadOnly m_process As Process
    Public ReadOnly Property Port As Integer
    Public ReadOnly Property DataFolder As String
    Public ReadOnly Property Login As String
    Public ReadOnly Property Password As String

    Public Sub New(Optional login As String = "sa", Optional password As String = "<DB_PASSWORD>",
                   Optional browser As Boolean = False, Optional withSchema As Boolean = True)
        Me.Login = login
        Me.Password = password
        Port = FreePort()
        DataFolder = Path.Combine(Path.GetTempPath(), "sqlstandin-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(DataFolder)
        Dim dll As String = Path.Combine(RepoRoot, "stubs", "SqlServer", "bin", "SqlServer.dll")
        Dim args As String = String.Format("""{0}"" --port {1} --browser-port {2} --data ""{3}"" --login ""{4}"" --password ""{5}""",
                                           dll, Port, If(browser, 1434, 0), DataFolder, login, password)
        If Not withSchema Then args &= " --no-schema"
        Dim psi As New ProcessStartInfo("dotnet", args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        m_process = Process.Start(psi)
        Dim line As String = m_process.StandardOutput.ReadLine()
        Do While line IsNot Nothing AndAlso Not line.StartsWith("READY")
            line = m_process.StandardOutput.ReadLine()
        Loop
        If line Is Nothing Then Throw New InvalidOperationException("SQL Server stand-in did not start: " & m_process.StandardError.ReadToEnd())
        m_process.StandardOutput.BaseStream.CopyToAsync(Stream.Null)
        m_process.StandardError.BaseStream.CopyToAsync(Stream.Null)
    End Sub

    ''' <summary>Server name as the product's settings hold it: 127.0.0.1,port.</summary>
    Public ReadOnly Property ServerName As String
        Get
            Return "127.0.0.1," & Port
        End Get
    End Property

    Public Function ConnectionString(Optional database As String = "eStock") As String
        Return String.Format("Data Source={0};Initial Catalog={1};User ID={2};Password={3}", ServerName, database, Login, Password)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not m_process.HasExited Then m_process.Kill()
            m_process.WaitForExit(5000)
        Catch
        End Try
        ' A later stand-in may get the same port: pooled connections to this one must not be reused.
        Data.SqlClient.SqlConnection.ClearAllPools()
        Try
            Directory.Delete(DataFolder, True)
        Catch
        End Try
    End Sub

    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    Private Shared Function FindRepoRoot() As String
        ' From the test's folder, else from the current folder (builds with --artifacts-path put
        ' the test outside the repository).
        Dim built As String = Nothing
        For Each a As Reflection.AssemblyMetadataAttribute In GetType(SqlServerStandIn).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyMetadataAttribute), False)
            If a.Key = "RepoRoot" Then built = a.Value
        Next
        For Each start In {AppDomain.CurrentDomain.BaseDirectory, Directory.GetCurrentDirectory(), built}
            If String.IsNullOrEmpty(start) OrElse Not Directory.Exists(start) Then Continue For
            Dim d As DirectoryInfo = New DirectoryInfo(start)
            Do While d IsNot Nothing AndAlso Not File.Exists(Path.Combine(d.FullName, "stubs", "SqlServer", "SqlServer.vbproj"))
                d = d.Parent
            Loop
            If d IsNot Nothing Then Return d.FullName
        Next
        Return Directory.GetCurrentDirectory()
    End Function
End Class

' Stand-in for SQL Server Management Objects (SMO), namespace Microsoft.SqlServer.Management.Smo:
' the server, backup, restore and server-list members the parts call. Each sends the T-SQL that does
' the work through System.Data.SqlClient; the server list is what SQL Browser (UDP 1434) answers here.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.SqlServer.Management.Common

Namespace Microsoft.SqlServer.Management.Smo

    Public Enum BackupActionType
        Database = 0
    End Enum

    Public Enum RestoreActionType
        Database = 0
    End Enum

    Public Enum BackupTruncateLogType
        TruncateOnly = 0
    End Enum

    Public Enum DeviceType
        File = 2
    End Enum

    ''' <summary>An instance of SQL Server, reached through its ServerConnection.</summary>
    Public Class Server
        Private ReadOnly m_connection As ServerConnection
        Private ReadOnly m_settings As Settings

        Public Sub New(serverConnection As ServerConnection)
            m_connection = serverConnection
            m_settings = New Settings(Me)
        End Sub

        Public ReadOnly Property ConnectionContext As ServerConnection
            Get
                Return m_connection
            End Get
        End Property

        Public ReadOnly Property Settings As Settings
            Get
                Return m_settings
            End Get
        End Property

        Friend ReadOnly Property Name As String
            Get
                Return m_connection.ServerInstance
            End Get
        End Property

        ''' <summary>Ends every other session using the database.</summary>
        Public Sub KillAllProcesses(databaseName As String)
            Dim db As String = QuoteName(databaseName)
            Run("ALTER DATABASE " & db & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE; ALTER DATABASE " & db & " SET MULTI_USER", "KillAllProcesses", Nothing)
        End Sub

        ''' <summary>Runs one statement; any failure becomes FailedOperationException, as SMO reports it.</summary>
        Friend Function Run(sql As String, operation As String, table As DataTable) As Integer
            Try
                Using cmd As SqlCommand = m_connection.CreateCommand(sql)
                    If table Is Nothing Then Return cmd.ExecuteNonQuery()
                    Using adapter As New SqlDataAdapter(cmd)
                        Return adapter.Fill(table)
                    End Using
                End Using
            Catch ex As Exception
                Throw New FailedOperationException(operation & " failed for Server '" & Name & "'.", ex)
            End Try
        End Function

        Friend Shared Function QuoteName(name As String) As String
            Return "[" & name.Replace("]", "]]") & "]"
        End Function

        Friend Shared Function QuoteString(value As String) As String
            Return "N'" & value.Replace("'", "''") & "'"
        End Function
    End Class

    ''' <summary>The server's settings that the parts read.</summary>
    Public Class Settings
        Private ReadOnly m_server As Server

        Friend Sub New(server As Server)
            m_server = server
        End Sub

        ''' <summary>The default folder for new data files; empty when the server has none set.</summary>
        Public ReadOnly Property DefaultFile As String
            Get
                Dim t As New DataTable()
                m_server.Run("SELECT CAST(SERVERPROPERTY('InstanceDefaultDataPath') AS nvarchar(4000))", "Settings.DefaultFile", t)
                If t.Rows.Count = 0 OrElse IsDBNull(t.Rows(0)(0)) Then Return String.Empty
                Return CStr(t.Rows(0)(0))
            End Get
        End Property
    End Class

    ''' <summary>One backup device: a file on the server's machine.</summary>
    Public Class BackupDeviceItem
        Public Property Name As String
        Public Property DeviceType As DeviceType

        Public Sub New(name As String, deviceType As DeviceType)
            Me.Name = name
            Me.DeviceType = deviceType
        End Sub

        Friend ReadOnly Property Clause As String
            Get
                Return "DISK = " & Server.QuoteString(Name)
            End Get
        End Property
    End Class

    Public Class BackupDeviceList
        Inherits List(Of BackupDeviceItem)

        Public Sub AddDevice(name As String, deviceType As DeviceType)
            Add(New BackupDeviceItem(name, deviceType))
        End Sub

        Friend ReadOnly Property Clause As String
            Get
                Return String.Join(", ", ConvertAll(Function(d) d.Clause))
            End Get
        End Property
    End Class

    ''' <summary>Moves a database file to another place when restoring.</summary>
    Public Class RelocateFile
        Public Property LogicalFileName As String
        Public Property PhysicalFileName As String

        Public Sub New(logicalFileName As String, physicalFileName As String)
            Me.LogicalFileName = logicalFileName
            Me.PhysicalFileName = physicalFileName
        End Sub
    End Class

    ''' <summary>Backs up a database to its devices (BACKUP DATABASE ... TO DISK).</summary>
    Public Class Backup
        Public Property Action As BackupActionType
        Public Property Database As String
        Public Property Incremental As Boolean
        Public Property LogTruncation As BackupTruncateLogType
        Public Property Initialize As Boolean
        Public Property ContinueAfterError As Boolean
        Public ReadOnly Property Devices As New BackupDeviceList()

        Public Sub SqlBackup(srv As Server)
            Dim options As New List(Of String)
            If Incremental Then options.Add("DIFFERENTIAL")
            options.Add(If(Initialize, "INIT", "NOINIT"))
            If ContinueAfterError Then options.Add("CONTINUE_AFTER_ERROR")
            srv.Run("BACKUP DATABASE " & Server.QuoteName(Database) & " TO " & Devices.Clause & " WITH " & String.Join(", ", options), "Backup", Nothing)
        End Sub
    End Class

    ''' <summary>Restores a database from its devices (RESTORE DATABASE ... FROM DISK).</summary>
    Public Class Restore
        Public Property Action As RestoreActionType
        Public Property Database As String
        Public Property ReplaceDatabase As Boolean
        Public Property KeepReplication As Boolean
        Public ReadOnly Property Devices As New BackupDeviceList()
        Public ReadOnly Property RelocateFiles As New List(Of RelocateFile)

        ''' <summary>The files held in the backup (RESTORE FILELISTONLY): LogicalName, PhysicalName, ...</summary>
        Public Function ReadFileList(srv As Server) As DataTable
            Dim t As New DataTable()
            srv.Run("RESTORE FILELISTONLY FROM " & Devices.Clause, "Restore.ReadFileList", t)
            Return t
        End Function

        Public Sub SqlRestore(srv As Server)
            Dim options As New List(Of String)
            For Each f As RelocateFile In RelocateFiles
                options.Add("MOVE " & Server.QuoteString(f.LogicalFileName) & " TO " & Server.QuoteString(f.PhysicalFileName))
            Next
            If ReplaceDatabase Then options.Add("REPLACE")
            If KeepReplication Then options.Add("KEEP_REPLICATION")
            Dim sql As String = "RESTORE DATABASE " & Server.QuoteName(Database) & " FROM " & Devices.Clause
            If options.Count > 0 Then sql &= " WITH " & String.Join(", ", options)
            srv.Run(sql, "Restore", Nothing)
        End Sub
    End Class

    Public NotInheritable Class SmoApplication
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The SQL Server instances SQL Browser reports on this machine: asks UDP 1434 on the loopback
        ''' address for all its instances and lists them (Name, Server, Instance, IsClustered, Version, IsLocal).
        ''' </summary>
        Public Shared Function EnumAvailableSqlServers(localOnly As Boolean) As DataTable
            Dim t As New DataTable("SqlServers")
            t.Columns.Add("Name", GetType(String))
            t.Columns.Add("Server", GetType(String))
            t.Columns.Add("Instance", GetType(String))
            t.Columns.Add("IsClustered", GetType(Boolean))
            t.Columns.Add("Version", GetType(String))
            t.Columns.Add("IsLocal", GetType(Boolean))

            Using udp As New UdpClient(AddressFamily.InterNetwork)
                udp.Client.ReceiveTimeout = 1000
                Dim browser As New IPEndPoint(IPAddress.Loopback, 1434)
                Try
                    udp.Send(New Byte() {3}, 1, browser) ' CLNT_UCAST_EX: list all instances
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim answer As Byte() = udp.Receive(from)
                    ' SVR_RESP: 0x05, 2-byte length, then "key;value;...;;" per instance.
                    If answer.Length > 3 AndAlso answer(0) = 5 Then
                        Dim text As String = Encoding.ASCII.GetString(answer, 3, Math.Min(answer.Length - 3, answer(1) Or (CInt(answer(2)) << 8)))
                        For Each entry As String In text.Split(New String() {";;"}, StringSplitOptions.RemoveEmptyEntries)
                            Dim parts As String() = entry.Split(";"c)
                            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                            For i As Integer = 0 To parts.Length - 2 Step 2
                                values(parts(i)) = parts(i + 1)
                            Next
                            If Not values.ContainsKey("ServerName") Then Continue For
                            Dim serverName As String = values("ServerName")
                            Dim instance As String = If(values.ContainsKey("InstanceName"), values("InstanceName"), "")
                            If String.Equals(instance, "MSSQLSERVER", StringComparison.OrdinalIgnoreCase) Then instance = ""
                            t.Rows.Add(If(instance = "", serverName, serverName & "\" & instance), serverName, instance,
                                       values.ContainsKey("IsClustered") AndAlso values("IsClustered") = "Yes",
                                       If(values.ContainsKey("Version"), values("Version"), ""), True)
                        Next
                    End If
                Catch ex As SocketException
                    ' No SQL Browser answered: no servers.
                End Try
            End Using
            Return t
        End Function
    End Class

    ''' <summary>Thrown when an SMO operation fails; the server's error is the inner exception.</summary>
    Public Class FailedOperationException
        Inherits Exception

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>Thrown when the server doesn't support a requested feature.</summary>
    Public Class UnsupportedFeatureException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace

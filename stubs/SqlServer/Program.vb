' Stands in for an installed SQL Server instance (service start-up, SQL Browser on UDP, and the
' registry keys setup leaves behind). Starts with:
'   dotnet SqlServer.dll --port 1433 --browser-port 1434 --instance ESTOCKCARD3 --data <folder>
'                        --login sa --password <pw> [--schema <folder or .sql file>] [--no-schema]
' and prints a line starting with READY once it listens on every address of this machine (127.0.0.1 too).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        Dim opt As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim i = 0
        While i < args.Length
            Dim a = args(i)
            If a.StartsWith("--") Then
                Dim key = a.Substring(2)
                If key = "no-schema" Then
                    opt(key) = "1"
                ElseIf i + 1 < args.Length Then
                    opt(key) = args(i + 1) : i += 1
                End If
            End If
            i += 1
        End While
        Dim srv As New ServerState()
        ServerState.Current = srv
        srv.Port = If(opt.ContainsKey("port"), CInt(opt("port")), 1433)
        Dim browserPort = If(opt.ContainsKey("browser-port"), CInt(opt("browser-port")), 1434)
        srv.InstanceName = If(opt.ContainsKey("instance"), opt("instance"), "ESTOCKCARD3")
        srv.DataFolder = Path.GetFullPath(If(opt.ContainsKey("data"), opt("data"), Path.Combine(Path.GetTempPath(), "sqlserver-standin")))
        srv.Login = If(opt.ContainsKey("login"), opt("login"), "sa")
        srv.Password = If(opt.ContainsKey("password"), opt("password"), "")
        Directory.CreateDirectory(srv.DataFolder)
        srv.DbFile = Path.Combine(srv.DataFolder, "estock.sqlite")
        srv.LogFile = Path.Combine(srv.DataFolder, "unsupported.log")
        srv.BackupDir = Path.Combine(srv.DataFolder, "Backup")
        Directory.CreateDirectory(srv.BackupDir)

        Dim isNew = Not File.Exists(srv.DbFile)
        srv.Open()
        If isNew AndAlso Not opt.ContainsKey("no-schema") Then
            Dim schema = If(opt.ContainsKey("schema"), opt("schema"), DefaultSchemaFolder())
            If schema IsNot Nothing Then RunSchema(srv, schema)
        End If

        Try
            MonoRegistry.WriteInstanceKeys(srv)
        Catch ex As Exception
            Console.Error.WriteLine("registry keys not written: " & ex.Message)
        End Try

        Dim listeners As New List(Of TcpListener)
        Dim l4 As New TcpListener(IPAddress.Any, srv.Port)
        l4.Start()
        listeners.Add(l4)
        Try
            Dim l6 As New TcpListener(IPAddress.IPv6Any, srv.Port)
            l6.Start()
            listeners.Add(l6)
        Catch
        End Try
        For Each l In listeners
            Dim lst = l
            Dim th As New Thread(Sub() AcceptLoop(srv, lst)) With {.IsBackground = True}
            th.Start()
        Next
        If browserPort > 0 Then
            Try
                Dim udp As New UdpClient(New IPEndPoint(IPAddress.Any, browserPort))
                Dim th As New Thread(Sub() BrowserLoop(srv, udp)) With {.IsBackground = True}
                th.Start()
            Catch ex As Exception
                Console.Error.WriteLine("SQL Browser not started on UDP " & browserPort & ": " & ex.Message)
            End Try
        End If
        Console.WriteLine("READY 127.0.0.1," & srv.Port & " instance " & srv.InstanceName & " data " & srv.DataFolder)
        Console.Out.Flush()
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    Private Function DefaultSchemaFolder() As String
        Dim d As New DirectoryInfo(AppContext.BaseDirectory)
        While d IsNot Nothing
            Dim f = Path.Combine(d.FullName, "003_ChronosEStockCard", "src", "Database")
            If Directory.Exists(f) Then Return f
            d = d.Parent
        End While
        Return Nothing
    End Function

    ''' <summary>Runs every *.sql file of a folder (name order), or one file; GO separates batches.</summary>
    Private Sub RunSchema(srv As ServerState, schema As String)
        Dim files As New List(Of String)
        If Directory.Exists(schema) Then
            files.AddRange(Directory.GetFiles(schema, "*.sql").OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal))
        ElseIf File.Exists(schema) Then
            files.Add(schema)
        End If
        For Each f In files
            For Each batch In Lexer.SplitGo(File.ReadAllText(f))
                Dim w As New TdsWriter()
                SyncLock srv.Lock
                    Dim ex As New Exec(srv, Nothing, w, False)
                    ex.RunBatch(batch)
                End SyncLock
                ' errors were logged by the batch; say which file on the console too
                If w.Buf.Length > 0 AndAlso w.ToArray().Contains(CByte(&HAA)) AndAlso HasErrorToken(w.ToArray()) Then
                    Console.Error.WriteLine("schema " & Path.GetFileName(f) & ": a batch failed, see " & srv.LogFile)
                End If
            Next
        Next
    End Sub

    Private Function HasErrorToken(b As Byte()) As Boolean
        ' walk tokens: ERROR(AA)/INFO(AB)/ENVCHANGE(E3) have a length; DONE(FD/FE/FF) 12 bytes; skip result sets roughly
        Dim p = 0
        While p < b.Length
            Dim t = b(p)
            Select Case t
                Case &HAA : Return True
                Case &HAB, &HE3, &HAD
                    p += 3 + BitConverter.ToUInt16(b, p + 1)
                Case &HFD, &HFE, &HFF
                    p += 13
                Case &H79
                    p += 5
                Case Else
                    Return False
            End Select
        End While
        Return False
    End Function

    Private Sub AcceptLoop(srv As ServerState, l As TcpListener)
        Do
            Dim c As TcpClient
            Try
                c = l.AcceptTcpClient()
            Catch
                Return
            End Try
            Dim s As New Session(srv, c)
            Dim th As New Thread(AddressOf s.Run) With {.IsBackground = True}
            th.Start()
        Loop
    End Sub

    ''' <summary>SQL Server Resolution Protocol: answers CLNT_BCAST_EX/CLNT_UCAST_EX (2/3) and CLNT_UCAST_INST (4).</summary>
    Private Sub BrowserLoop(srv As ServerState, udp As UdpClient)
        Do
            Try
                Dim remote As New IPEndPoint(IPAddress.Any, 0)
                Dim req = udp.Receive(remote)
                If req.Length = 0 Then Continue Do
                ' The reply always carries a fixed version string and lists only the tcp protocol,
                ' whereas SQL Server Browser reports the instance's real version and every
                ' protocol that is enabled, such as np when named pipes are on.
                Dim info = "ServerName;" & Environment.MachineName & ";InstanceName;" & srv.InstanceName & ";IsClustered;No;Version;10.50.1600.1;tcp;" & srv.Port & ";;"
                Dim send = False
                Select Case req(0)
                    Case 2, 3 : send = True
                    Case 4
                        Dim name = Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0))
                        send = name.Equals(srv.InstanceName, StringComparison.OrdinalIgnoreCase)
                End Select
                If Not send Then Continue Do
                Dim body = Encoding.ASCII.GetBytes(info)
                Dim resp(body.Length + 2) As Byte
                resp(0) = 5
                resp(1) = CByte(body.Length And &HFF)
                resp(2) = CByte(body.Length >> 8)
                Buffer.BlockCopy(body, 0, resp, 3, body.Length)
                udp.Send(resp, resp.Length, remote)
            Catch ex As ObjectDisposedException
                Return
            Catch
            End Try
        Loop
    End Sub
End Module

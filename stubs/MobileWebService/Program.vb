' Stands in for the mobile web service (the server behind the product's
' eStockCardMobileWebSrv.Service SOAP proxy). It serves the operation the product calls:
' TestConnection, which checks that the service reaches the stock database (the SQL Server
' stand-in, connection string given on the command line) and answers "OK"; when the database
' can't be reached, and for any operation the product does not call, it answers with a SOAP
' fault, which the proxy raises as a SoapException. A GET (the PDA centre's URL check) gets a short page.
' Usage: MobileWebService --port N --connection "Data Source=127.0.0.1,1433;Initial Catalog=eStock;User ID=sa;Password=..."
'   (default port 18732; 0 picks a free port; prints "READY <port>" when listening)
' The product's setting eStockCard3_eStockCardMobileWebSrv_Service points at
' http://127.0.0.1:18732/eStockCardMobileWebSrv/Service.asmx (any path is answered).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security
Imports System.Text
Imports Microsoft.Data.SqlClient

Module Program
    Private m_connection As String = ""

    Function Main(args As String()) As Integer
        Dim port As Integer = 18732
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--connection" Then m_connection = args(i + 1)
        Next
        ' The stand-in database speaks plain TDS; this client would otherwise insist on encryption.
        Dim builder As New SqlConnectionStringBuilder(m_connection)
        If Not m_connection.ToLowerInvariant().Contains("encrypt") Then builder.Encrypt = SqlConnectionEncryptOption.Optional
        m_connection = builder.ConnectionString
        If port = 0 Then port = FreePort()
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("READY " & port)
        Console.Out.Flush()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Function

    Private Sub Answer(context As HttpListenerContext)
        Dim request As HttpListenerRequest = context.Request
        If request.HttpMethod <> "POST" Then
            Reply(context, 200, "text/html", "<html><body>Mobile web service (stand-in).</body></html>")
            Return
        End If
        Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
            reader.ReadToEnd()
        End Using
        Dim action As String = If(request.Headers("SOAPAction"), "").Trim(""""c)
        Dim operation As String = action.Substring(action.LastIndexOf("/"c) + 1)
        Console.WriteLine(operation)
        Try
            Select Case operation
                Case "TestConnection"
                    Using connection As New SqlConnection(m_connection)
                        connection.Open()
                        Using command As New SqlCommand("SELECT 1", connection)
                            command.ExecuteScalar()
                        End Using
                    End Using
                    Reply(context, 200, "text/xml", Envelope("<TestConnectionResponse xmlns=""http://tempuri.org/""><TestConnectionResult>OK</TestConnectionResult></TestConnectionResponse>"))
                Case Else
                    Throw New InvalidOperationException("Server did not recognize the value of HTTP Header SOAPAction: " & action & ".")
            End Select
        Catch ex As Exception
            Reply(context, 500, "text/xml", Envelope("<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" &
                                                     SecurityElement.Escape(ex.Message) & "</faultstring><detail /></soap:Fault>"))
        End Try
    End Sub

    Private Function Envelope(body As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
               body & "</soap:Body></soap:Envelope>"
    End Function

    Private Sub Reply(context As HttpListenerContext, status As Integer, contentType As String, body As String)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
        context.Response.StatusCode = status
        context.Response.ContentType = contentType & "; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    Private Function FreePort() As Integer
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function
End Module

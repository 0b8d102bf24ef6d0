' Stands in for the online activation web service (the licence server behind the product's
' eStockCardOnlineActivation.Activation SOAP proxy). It always refuses: every SOAP request
' (activation, extension, deactivation, status reports, look-ups) is answered with a SOAP fault,
' which the proxy raises as a SoapException, as the server does when it turns a request down.
' Nothing is ever granted. A GET (a browser or a URL check) gets a short page.
' Usage: ActivationService --port N   (default 18731; 0 picks a free port; prints "READY <port>" when listening)
' The product's setting eStockCard3_eStockCardOnlineActivation_Activation points at
' http://127.0.0.1:18731/eStockCardOnlineActivation/Activation.asmx (any path is answered).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program
    Function Main(args As String()) As Integer
        Dim port As Integer = 18731
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
        Next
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
        Dim body As String
        If request.HttpMethod = "POST" Then
            Using reader As New StreamReader(request.InputStream, Encoding.UTF8)
                reader.ReadToEnd()
            End Using
            Dim action As String = If(request.Headers("SOAPAction"), "").Trim(""""c)
            Console.WriteLine("refused " & action)
            context.Response.StatusCode = 500
            context.Response.ContentType = "text/xml; charset=utf-8"
            body = "<?xml version=""1.0"" encoding=""utf-8""?>" &
                   "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><soap:Fault>" &
                   "<faultcode>soap:Server</faultcode>" &
                   "<faultstring>The activation server refused the request.</faultstring>" &
                   "<detail /></soap:Fault></soap:Body></soap:Envelope>"
        Else
            context.Response.StatusCode = 200
            context.Response.ContentType = "text/html; charset=utf-8"
            body = "<html><body>Activation service (stand-in): every request is refused.</body></html>"
        End If
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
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

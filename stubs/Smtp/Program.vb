' Stands in for an SMTP mail server (the one the alert options name): listens on the loopback
' address, takes each message it is given and stores it as a .eml file in a folder.
' Usage: Smtp --port N --folder DIR   (port 0 picks a free port; prints "READY <port>" when listening)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Main reads its arguments and then accepts clients forever, handing each one to Serve on a
''' background thread. Serve keeps one session's envelope and passes it to Store when a DATA block
''' ends.
''' </summary>
Module Program
    Private m_folder As String
    Private m_count As Integer

    Function Main(args As String()) As Integer
        Dim port As Integer = 25
        m_folder = Directory.GetCurrentDirectory()
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--folder" Then m_folder = args(i + 1)
        Next
        Directory.CreateDirectory(m_folder)
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("READY " & CType(listener.LocalEndpoint, IPEndPoint).Port)
        Console.Out.Flush()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Function

    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.Latin1)
            Dim writer As New StreamWriter(stream, Encoding.Latin1) With {.NewLine = vbCrLf, .AutoFlush = True}
            Dim mailFrom As String = ""
            Dim rcptTo As New List(Of String)
            writer.WriteLine("220 localhost SMTP stand-in ready")
            Try
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Select Case line.Split(" "c)(0).ToUpperInvariant()
                        Case "EHLO"
                            ' Only 8BITMIME is advertised, so this server never offers AUTH or
                            ' STARTTLS and never authenticates or encrypts, unlike servers that
                            ' do.
                            writer.WriteLine("250-localhost")
                            writer.WriteLine("250 8BITMIME")
                        Case "HELO"
                            writer.WriteLine("250 localhost")
                        Case "MAIL"
                            mailFrom = AfterColon(line)
                            rcptTo.Clear()
                            writer.WriteLine("250 OK")
                        Case "RCPT"
                            ' RCPT is accepted even before MAIL and no address is checked, where
                            ' standard SMTP servers answer 503 to RCPT before MAIL.
                            rcptTo.Add(AfterColon(line))
                            writer.WriteLine("250 OK")
                        Case "DATA"
                            If rcptTo.Count = 0 Then
                                writer.WriteLine("503 No recipients")
                                Continue Do
                            End If
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim data As New StringBuilder
                            Do
                                Dim dataLine As String = reader.ReadLine()
                                If dataLine Is Nothing OrElse dataLine = "." Then Exit Do
                                If dataLine.StartsWith("..") Then dataLine = dataLine.Substring(1)
                                data.Append(dataLine).Append(vbCrLf)
                            Loop
                            Store(mailFrom, rcptTo, data.ToString())
                            rcptTo.Clear()
                            writer.WriteLine("250 OK message stored")
                        Case "RSET"
                            mailFrom = ""
                            rcptTo.Clear()
                            writer.WriteLine("250 OK")
                        Case "NOOP"
                            writer.WriteLine("250 OK")
                        Case "QUIT"
                            writer.WriteLine("221 Bye")
                            Exit Do
                        Case Else
                            writer.WriteLine("502 Command not implemented")
                    End Select
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    Private Function AfterColon(line As String) As String
        Dim i As Integer = line.IndexOf(":"c)
        Return If(i < 0, "", line.Substring(i + 1).Trim().Trim("<"c, ">"c))
    End Function

    ''' <summary>Writes the message with the envelope in front, then renames it to .eml.</summary>
    Private Sub Store(mailFrom As String, rcptTo As List(Of String), data As String)
        Dim name As String = Path.Combine(m_folder, String.Format("{0:yyyyMMdd-HHmmss-fff}-{1:D4}", DateTime.Now, Interlocked.Increment(m_count)))
        Dim text As String = "X-Envelope-From: " & mailFrom & vbCrLf & "X-Envelope-To: " & String.Join(", ", rcptTo) & vbCrLf & data
        File.WriteAllText(name & ".tmp", text, Encoding.Latin1)
        File.Move(name & ".tmp", name & ".eml")
    End Sub
End Module

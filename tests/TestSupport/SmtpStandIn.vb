Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Starts stubs/Smtp (the SMTP server stand-in) on a free loopback port with a fresh mail folder,
''' and stops it on Dispose. Each message it receives lands in MailFolder as one .eml file.
''' </summary>
Public Class SmtpStandIn
    Implements IDisposable

    Private ReadOnly m_process As Process
    Public ReadOnly Property Port As Integer
    Public ReadOnly Property MailFolder As String

    Public Sub New()
        MailFolder = Path.Combine(Path.GetTempPath(), "smtpstandin-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(MailFolder)
        Dim dll As String = Path.Combine(SqlServerStandIn.RepoRoot, "stubs", "Smtp", "bin", "Smtp.dll")
        Dim psi As New ProcessStartInfo("dotnet", String.Format("""{0}"" --port 0 --folder ""{1}""", dll, MailFolder)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        m_process = Process.Start(psi)
        Dim line As String = m_process.StandardOutput.ReadLine()
        If line Is Nothing OrElse Not line.StartsWith("READY ") Then
            Throw New InvalidOperationException("SMTP stand-in did not start: " & m_process.StandardError.ReadToEnd())
        End If
        Port = CInt(line.Substring(6).Trim())
        m_process.StandardOutput.BaseStream.CopyToAsync(Stream.Null)
        m_process.StandardError.BaseStream.CopyToAsync(Stream.Null)
    End Sub

    ''' <summary>The stored messages, oldest first.</summary>
    Public Function Messages() As String()
        Dim files As String() = Directory.GetFiles(MailFolder, "*.eml")
        Array.Sort(files)
        Return files.Select(Function(f) File.ReadAllText(f)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not m_process.HasExited Then m_process.Kill()
            m_process.WaitForExit(5000)
        Catch
        End Try
        Try
            Directory.Delete(MailFolder, True)
        Catch
        End Try
    End Sub
End Class

Imports System.Diagnostics
Imports System.IO
Imports TestSupport
Imports Xunit

''' <summary>
''' Job B1: BackupeStockDB /b=full /p=folder /f=name, run as a new user would (its own process under
''' Mono) against the SQL Server stand-in on LOCALHOST\ESTOCKCARD3.
''' </summary>
Public Class BackupTests

    ''' <summary>Runs the tool with the arguments and returns its exit code.</summary>
    Private Shared Function RunTool(ParamArray args As String()) As Integer
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BackupeStockDB.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args)) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            Assert.True(p.WaitForExit(180000), "the tool did not end")
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>The tool lowercases /p and /f, so the folder is made lowercase.</summary>
    Private Shared Function NewFolder() As String
        Return Path.Combine(Path.GetTempPath(), "b1-" & Guid.NewGuid().ToString("N")).ToLowerInvariant()
    End Function

    <Fact>
    Public Sub FullBackup_WritesFileAndExitsZero()
        Dim folder As String = NewFolder()
        Using db As New SqlServerStandIn(browser:=True)
            Assert.Equal(0, RunTool("/b=full", "/p=" & folder, "/f=nightly"))
            Assert.True(File.Exists(Path.Combine(folder, "nightly.bak")))
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub WrongPassword_ExitsTwo()
        Dim folder As String = NewFolder()
        Using db As New SqlServerStandIn(password:="not-the-tools-password", browser:=True)
            Assert.Equal(2, RunTool("/b=full", "/p=" & folder, "/f=nightly"))
            Assert.False(File.Exists(Path.Combine(folder, "nightly.bak")))
        End Using
    End Sub

    <Fact>
    Public Sub NoBackupSwitch_ExitsFour()
        Assert.Equal(4, RunTool("/p=" & NewFolder(), "/f=nightly"))
    End Sub

End Class

Imports System.Diagnostics
Imports System.IO
Imports LicenseGuard

Public Class UninstallCodeTests

    ' The window as the uninstaller starts it: this exe run again with the argument UnTask.
    Private Shared Function ShownCode() As String
        Dim start As New ProcessStartInfo("mono", """" & New Uri(GetType(UninstallCodeTests).Assembly.CodeBase).LocalPath & """ UnTask") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using probe = Process.Start(start)
            Dim code = probe.StandardOutput.ReadToEnd()
            Dim boxes = probe.StandardError.ReadToEnd()
            Assert.True(probe.WaitForExit(60000))
            Assert.True(probe.ExitCode = 0, boxes)
            Return code
        End Using
    End Function

    <Fact>
    Public Sub ShowsTheCodeOfTheTrialLicenceFile()
        Dim trial As New clsLicenseManager(KeyVault.LicenseFilePattern, KeyVault.ProductKey)
        Assert.True(trial.CreateTrialLicenseFile("EVAL", Today, Today.AddDays(30), False))
        Try
            ' A trial file has no installation id (-1); product 14; the machine part follows
            ' (empty where WMI is missing, as under Mono).
            Assert.StartsWith("-1-14-", ShownCode())
        Finally
            File.Delete(trial.g_licenseFileName)
        End Try
    End Sub

    <Fact>
    Public Sub BoxStaysEmptyWithoutLicenceFile()
        File.Delete(New clsLicenseManager(KeyVault.LicenseFilePattern, KeyVault.ProductKey).g_licenseFileName)
        Assert.Equal("", ShownCode())
    End Sub

End Class

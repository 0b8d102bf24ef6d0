Imports System.Text
Imports LicenseGuard

' The trial licence file the program grants on its first start and on a trial extension
' (003: modStartup, XtraFrmMiniCompanyProfile.ExtendTrial). It is the licence file itself, so
' IsLicenseFilesExist and ReadLicenseFiles find it; its lines are written like CreateLicenseFiles'.
Partial Public Class clsLicenseManager

    Public Function CreateTrialLicenseFile(ByVal TrialLicenseType As String, ByVal InstalledDate As Date, ByVal ExpiredDate As Date, ByVal IsExtend As Boolean) As Boolean
        Try
            If IO.File.Exists(g_licenseFileName) Then IO.File.Delete(g_licenseFileName)
            If IO.Directory.Exists(g_licenseFileFolder) = False Then IO.Directory.CreateDirectory(g_licenseFileFolder)
            Dim ClientCodeStr As New StringBuilder
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "LicenseType= " & TrialLicenseType))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "InstalledDate2= " & Format(InstalledDate, KeyVault.KeyPrefix)))
            ClientCodeStr.Append(vbNewLine)
            ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ExpiredDate2= " & Format(ExpiredDate, KeyVault.KeyPrefix)))
            ClientCodeStr.Append(vbNewLine)
            ' An extended trial records the day of its extension; a trial is extended only once.
            If IsExtend Then
                ClientCodeStr.Append(KeyVault.EncryptText(vbNewLine & "ExtendDate2= " & Format(GetDateTimeNow(), KeyVault.KeyPrefix)))
                ClientCodeStr.Append(vbNewLine)
            End If
            Using FileName As New IO.StreamWriter(g_licenseFileName)
                FileName.WriteLine(ClientCodeStr.ToString)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

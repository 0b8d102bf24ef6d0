Imports System.IO
Imports System.Text
Imports LicenseGuard

' What the program adds to 001's licence manager (the licence, counter and company files under
' CommonApplicationData\Publisher\Application): the trial dates of the trial licence file, the
' registration file and the transfer (deactivation) record. It grants nothing: the dates come
' from the files the program wrote, and an unreadable or missing trial counts as expired.
Partial Public Class clsLicenseManager

    Private _installedDate2 As Date
    Private _expiredDate2 As Date
    Private _extendDate2 As Date
    Private _trialRead As Boolean

    Public ReadOnly Property InstalledDate() As Date
        Get
            Return GetInstalledDate
        End Get
    End Property

    ''' <summary>Licences in place on this machine: the one licence file, when it exists.</summary>
    Public ReadOnly Property LicenseCount() As Integer
        Get
            Return If(IsLicenseFilesExist(), 1, 0)
        End Get
    End Property

    ''' <summary>Installation id of licence <paramref name="index"/> (the licence file's InstalledID).</summary>
    Public ReadOnly Property InstalledID(ByVal index As Integer) As Integer
        Get
            Return GetInstalledID
        End Get
    End Property

    Public Function GetUninstallCode(ByVal index As Integer) As String
        Return GetUninstallCode()
    End Function

    Public ReadOnly Property InstalledDate2() As Date
        Get
            Return _installedDate2
        End Get
    End Property

    Public ReadOnly Property ExpiredDate2() As Date
        Get
            Return _expiredDate2
        End Get
    End Property

    ''' <summary>The day the trial was extended; Nothing when it never was.</summary>
    Public ReadOnly Property ExtendDate2() As Date
        Get
            Return _extendDate2
        End Get
    End Property

    Private ReadOnly Property TransferFileName() As String
        Get
            Return g_CounterFileFolder & "Transfer.txt"
        End Get
    End Property

    ''' <summary>
    ''' Reads the trial dates (InstalledDate2, ExpiredDate2, ExtendDate2) of the trial licence file
    ''' that CreateTrialLicenseFile wrote, and the evaluation counts the login shows from them.
    ''' False when there is no licence file or it holds no trial dates.
    ''' </summary>
    Public Function ReadTrialLicenseFile() As Boolean
        _trialRead = False
        _installedDate2 = Nothing
        _expiredDate2 = Nothing
        _extendDate2 = Nothing
        If Not File.Exists(g_licenseFileName) OrElse Not ReadLicenseFiles() Then Return False
        Dim foundInstalled As Boolean = False
        Dim foundExpired As Boolean = False
        Try
            For Each fileLine As String In File.ReadAllLines(g_licenseFileName)
                If fileLine.Trim = String.Empty Then Continue For
                Dim lineText As String = KeyVault.DecryptText(fileLine)
                Dim parts() As String = lineText.Split("="c)
                If parts.Length < 2 OrElse Not IsDate(parts(1).Trim) Then Continue For
                Dim value As Date = CDate(parts(1).Trim)
                If InStr(lineText, "InstalledDate2") <> 0 Then
                    _installedDate2 = value
                    foundInstalled = True
                ElseIf InStr(lineText, "ExpiredDate2") <> 0 Then
                    _expiredDate2 = value
                    foundExpired = True
                ElseIf InStr(lineText, "ExtendDate2") <> 0 Then
                    _extendDate2 = value
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        If Not (foundInstalled AndAlso foundExpired) Then Return False
        _trialRead = True
        GetInstalledDate = _installedDate2
        ExpiredDate = _expiredDate2
        EvalutionPeriod = CInt(_expiredDate2.Date.Subtract(_installedDate2.Date).TotalDays)
        EvalutionCurrentCount = CInt(Today.Subtract(_installedDate2.Date).TotalDays) + 1
        IsEvalutionPeriodExpired = VerifyTrialExpired()
        Return True
    End Function

    ''' <summary>
    ''' True when the trial is over: past its expiry day, the clock set back before its install
    ''' day, or no trial dates to be read.
    ''' </summary>
    Public Function VerifyTrialExpired() As Boolean
        If Not _trialRead AndAlso Not ReadTrialLicenseFile() Then Return True
        If Today > _expiredDate2.Date Then Return True
        If Today < _installedDate2.Date Then Return True
        Return False
    End Function

    ''' <summary>Whole days left of the trial (0 once it is over).</summary>
    Public Function GetTrialRemainingDays() As Integer
        If VerifyTrialExpired() Then Return 0
        Return CInt(_expiredDate2.Date.Subtract(Today).TotalDays)
    End Function

    ''' <summary>True when the company registration file (CompanyInfo.txt) exists.</summary>
    Public Function IsRegFileExist() As Boolean
        Return File.Exists(g_CompanyFileName)
    End Function

    ''' <summary>Writes the company registration file with the day of registration.</summary>
    Public Function CreateRegFile() As Boolean
        Try
            If Not Directory.Exists(g_CounterFileFolder) Then Directory.CreateDirectory(g_CounterFileFolder)
            Using writer As New StreamWriter(g_CompanyFileName)
                writer.WriteLine(KeyVault.EncryptText(vbNewLine & "RegisteredDate= " & Format(Today, KeyVault.KeyPrefix)))
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Records that the licence with this installation id was transferred (deactivated) from this machine.</summary>
    Public Function UpdateTransferFile(ByVal installedID As String) As Boolean
        Try
            If IsLicenseTransferred(CInt(Val(installedID))) Then Return True
            If Not Directory.Exists(g_CounterFileFolder) Then Directory.CreateDirectory(g_CounterFileFolder)
            File.AppendAllText(TransferFileName, KeyVault.EncryptText(vbNewLine & "TransferredID= " & installedID.Trim) & vbNewLine)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the transfer file records this installation id. A trial has no installation id
    ''' (-1): it is never transferred, so deactivating it does not start a new trial.
    ''' </summary>
    Public Function IsLicenseTransferred(ByVal installedID As Integer) As Boolean
        If installedID < 0 Then Return False
        Try
            If Not File.Exists(TransferFileName) Then Return False
            For Each fileLine As String In File.ReadAllLines(TransferFileName)
                If fileLine.Trim = String.Empty Then Continue For
                Dim parts() As String = KeyVault.DecryptText(fileLine).Split("="c)
                If parts.Length > 1 AndAlso parts(1).Trim = installedID.ToString() Then Return True
            Next
        Catch ex As Exception
        End Try
        Return False
    End Function

End Class

Namespace Licensing

    ' The licence manager under the name the program uses, with its licence type readable.
    Public Class clsLicenseManager
        Inherits Global.Chronos.EStockCard.clsLicenseManager

        Public Sub New(ByVal PublisherName As String, ByVal ApplicationName As String)
            MyBase.New(PublisherName, ApplicationName)
        End Sub

        ''' <summary>The licence type of the licence file (EVAL, 1YEAR or NOLIMIT).</summary>
        Public ReadOnly Property LicenseType() As String
            Get
                Return GetLicenseType
            End Get
        End Property

    End Class

End Namespace

Imports LicenseGuard

' The edition's running counts, where its counter file lives and how its lines are written, and
' whether the licence in place is a trial.
Partial Public Class ProductEditionLimitControl

    Private CompanyCount As Integer
    Private ProductCount As Integer
    Private TransactionCount As Integer
    Private SupplierCount As Integer
    Private CustomerCount As Integer

    ''' <summary>The connection the counts are read through.</summary>
    Private ReadOnly Property CurrentDBSetting As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The program's data folder for all users (the counter file count.md5 goes in it).</summary>
    Private Shared ReadOnly Property AppDataFolder As String
        Get
            Return gUserProgramData
        End Get
    End Property

    ''' <summary>True while the licence in place is the trial.</summary>
    Private Shared ReadOnly Property IsTrialVersion As Boolean
        Get
            Return g_LicenseManager Is Nothing OrElse g_LicenseManager.IsEvalution
        End Get
    End Property

    ''' <summary>The counter file's lines, encoded like the licence files' lines.</summary>
    Private NotInheritable Class CryptoEngine
        Public Shared Function Encrypt(ByVal value As String) As String
            Return KeyVault.EncryptText(value)
        End Function

        Public Shared Function Decrypt(ByVal value As String) As String
            Return KeyVault.DecryptText(value)
        End Function
    End Class

End Class

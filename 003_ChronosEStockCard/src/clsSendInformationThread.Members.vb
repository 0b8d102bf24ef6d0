' The report kinds the activation service takes, the product and licence named in each report
' and the machine it comes from.
Partial Public Class clsSendInformationThread

    Private Const gcs_INSTALL_MODE As String = "Install"
    Private Const gcs_EXTEND_MODE As String = "Extend"
    Private Const gcs_UNFINISH_PARTEDIT_MODE As String = "UnfinishPartEdit"

    Private ReadOnly Property gsProductName As String
        Get
            Return g_AppProductName
        End Get
    End Property

    ''' <summary>This installation's identification code from its licence (empty without a licence manager).</summary>
    Private Function GetLicenseKey() As String
        If g_LicenseManager Is Nothing Then Return String.Empty
        Return g_LicenseManager.GenerateIdentificationCode()
    End Function

    Private Shared ReadOnly gobjMachineInfo As New MachineInfo

    ''' <summary>The machine's and the signed-in Windows user's names.</summary>
    Private NotInheritable Class MachineInfo
        Public Function GetMachineInfo(ByVal type As String) As String
            Select Case type.ToLowerInvariant
                Case "machinename"
                    Return Environment.MachineName
                Case "username"
                    Return Environment.UserName
            End Select
            Return String.Empty
        End Function
    End Class

End Class

' Members the exception report window reads and no piece declares: the program's version, the time
' format of the report, the privacy-policy link it shows and the encoding of the mailto text.
Partial Public Class CChronosReporter

    Private ReadOnly Property g_iVersionMajor As Integer
        Get
            Return My.Application.Info.Version.Major
        End Get
    End Property

    Private ReadOnly Property g_iVersionMinor As Integer
        Get
            Return My.Application.Info.Version.Minor
        End Get
    End Property

    Private ReadOnly Property g_iVersionBuild As Integer
        Get
            Return My.Application.Info.Version.Build
        End Get
    End Property

    Private Const g_strShortTimeFormat As String = "HH:mm"

    Private Const gURLPrivacyPolicy As String = "https://www.vendor.example/privacy"

    ''' <summary>Text as a query value of a URL (spaces, ampersands and line breaks escaped).</summary>
    Private Shared Function EncodeUrlText(ByVal text As String) As String
        Return Uri.EscapeDataString(text)
    End Function

End Class

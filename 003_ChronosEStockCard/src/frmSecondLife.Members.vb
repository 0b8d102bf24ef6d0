Namespace My

    ''' <summary>
    ''' The licence manager as the uninstall-code dialog names it: it prints the codes, and tells
    ''' whether the copy runs on its trial, where there is no activated licence to give codes for.
    ''' </summary>
    Friend Module SECURITY

        Public Function PrintData(ByVal strData As String, ByVal imgChronosChop As System.Drawing.Image, ByVal imgChronosLogo As System.Drawing.Image) As Integer
            Return g_LicenseManager.PrintData(strData, imgChronosChop, imgChronosLogo)
        End Function

        Public ReadOnly Property IsNextTry As Boolean
            Get
                Return g_LicenseManager Is Nothing OrElse g_LicenseManager.IsEvalution
            End Get
        End Property

    End Module

End Namespace

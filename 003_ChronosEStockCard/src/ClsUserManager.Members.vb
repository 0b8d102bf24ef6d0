Imports System.Globalization

Partial Public Class ClsUserManager

    ''' <summary>
    ''' Privilege code held by the administrator group: a user with it in VerifyGroupForUser is an
    ''' administrator (IsAdministratorGroup).
    ''' </summary>
    Private Const mrkAdmin As String = "ADMIN"

    ''' <summary>The company the user works in this session (the callers pass it where a company is asked for).</summary>
    Public ReadOnly Property intCurUserID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>The language the user's screens are shown in: the culture of the program's texts.</summary>
    Public ReadOnly Property LanguageCode As CultureInfo
        Get
            Return If(My.Resources.Culture, CultureInfo.CurrentUICulture)
        End Get
    End Property

End Class

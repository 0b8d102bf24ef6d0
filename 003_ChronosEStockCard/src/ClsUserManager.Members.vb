Partial Public Class ClsUserManager

    ''' <summary>
    ''' Privilege code held by the administrator group: a user with it in VerifyGroupForUser is an
    ''' administrator (IsAdministratorGroup).
    ''' </summary>
    Private Const mrkAdmin As String = "ADMIN"

End Class

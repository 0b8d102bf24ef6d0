Partial Public Class ClsAddNewUser

    ''' <summary>The company database the new user is saved to.</summary>
    Private ReadOnly Property mainDb As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

End Class

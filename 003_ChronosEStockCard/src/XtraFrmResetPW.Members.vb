Partial Public Class XtraFrmResetPW

    ''' <summary>The company database the new password is written to.</summary>
    Private ReadOnly Property SyvovioSQL As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

End Class

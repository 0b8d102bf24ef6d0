Namespace Global.Chronos.V4SecureCore

    ''' <summary>
    ''' The reconnect dialog's check of the database server: Connected is True when the program's
    ''' connection settings log in.
    ''' </summary>
    Public Class V4SecureCoreManager

        Public ReadOnly Property Connected As Boolean
            Get
                Return Global.Globals.g_DbConnection IsNot Nothing AndAlso Global.Globals.g_DbConnection.TestLogin() = "OK"
            End Get
        End Property

    End Class

End Namespace

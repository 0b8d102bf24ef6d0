''' <summary>
''' The user manager's SQL helpers: the session's company database, its command timeout, the
''' company of the session, and a value as an SQL string literal.
''' </summary>
Public NotInheritable Class clsSQL

    ''' <summary>The company database the program works on (the one connection of the session).</summary>
    Public Shared ReadOnly Property MainDB As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>Seconds a command may run.</summary>
    Public Shared ReadOnly Property timeOut As Integer
        Get
            Return g_CommandTimeout
        End Get
    End Property

    ''' <summary>The company the user logged in to.</summary>
    Public Shared ReadOnly Property CompanyID As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>
    ''' The value as a Unicode SQL string literal, quotes included, each ' doubled:
    ''' O'Neil gives N'O''Neil'. Nothing gives N''.
    ''' </summary>
    Public Shared Function ReplaceString(ByVal value As String) As String
        Return "N'" & FixQuote(value) & "'"
    End Function

End Class

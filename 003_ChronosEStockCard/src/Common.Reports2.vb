''' <summary>
''' Members of Common that only the report tab, month-end and stock-take report pieces use: the
''' session's connection, company and user under the names those pieces read through Common, a grid
''' value as text, and the period label of the stock-take filter.
''' </summary>
Partial Public Class Common

    ''' <summary>The company database and company, as the drill-down and status look-ups name them.</summary>
    Public Shared ReadOnly Property gsCurrentCompanyConStr As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Public Shared ReadOnly Property gsCurrentBranchConStr As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Public Shared ReadOnly Property gsHQLocation As DBsetting
        Get
            Return g_DbConnection
        End Get
    End Property

    Public Shared ReadOnly Property gsHQResources As Integer
        Get
            Return g_CompanyID
        End Get
    End Property

    Public Shared ReadOnly Property gCurrentUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>A grid value as text; no value gives "".</summary>
    Public Shared Function parseNull(ByVal value As Object) As String
        If value Is Nothing OrElse Convert.IsDBNull(value) Then Return String.Empty
        Return Convert.ToString(value)
    End Function

    ''' <summary>Text with each word starting in a capital, e.g. "start date" gives "Start Date".</summary>
    Public Shared Function Captialize(ByVal text As String) As String
        Return StrConv(text, VbStrConv.ProperCase)
    End Function

    ''' <summary>Name of the start of a report period.</summary>
    Public NotInheritable Class Peroid
        Public Const StartDate As String = "start date"
    End Class

End Class

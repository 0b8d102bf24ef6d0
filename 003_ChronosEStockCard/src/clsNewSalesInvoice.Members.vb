''' <summary>
''' Names the sales invoice's pieces use and no piece declares: the numbering of a new invoice,
''' dates inside SQL text, the rounding of quantities, the user who saves and the helpers that quote
''' or read the texts a search sends.
''' </summary>
Partial Public Class clsNewSalesInvoice

    ''' <summary>A date inside SQL text.</summary>
    Private Const C_DATE_FORMAT_SHORT As String = "yyyy-MM-dd"

    ''' <summary>
    ''' Columns of the master scheme a new invoice row sets first: the currency (an empty text) and
    ''' the posted flag (False).
    ''' </summary>
    Public Const CCuryRate As String = clsNewTransaction.Scheme_Column.col_strCurrency
    Public Const CFConFlag As String = clsNewTransaction.Scheme_Column.col_IsPosted

    ''' <summary>The logged-in user who saves.</summary>
    Private ReadOnly Property gblLoginUser As ClsUserManager
        Get
            Return g_CurrentUser
        End Get
    End Property

    ''' <summary>
    ''' How a new invoice number is made: DocNoPrefix and "/" in front of the sequence; when
    ''' JobNoFormat is set, "/" and (when it equals JobNoFormat2) today's date in DateFormatString
    ''' after it.
    ''' </summary>
    Private NotInheritable Class gConfig
        Public Const DocNoPrefix As String = "SI"
        Public Const JobNoFormat As String = ""
        Public Const JobNoFormat2 As String = "DATE"
        Public Const DateFormatString As String = "yyyyMMdd"
    End Class

    ''' <summary>The text with each quote doubled, for use inside an SQL string literal.</summary>
    Private Shared Function SqlStr(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    ''' <summary>
    ''' A search text or code as the screens pass it: the screens keep these values as typed, so
    ''' the text is returned as it is (Nothing as an empty text).
    ''' </summary>
    Private Shared Function DecryptData(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value
    End Function

End Class

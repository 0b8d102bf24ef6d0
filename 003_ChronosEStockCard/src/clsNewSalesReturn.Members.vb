''' <summary>
''' Names the sales return's pieces use and no piece declares: the numbering of a new return,
''' dates inside SQL text, the rounding of returned quantities, the user who saves and the helpers
''' that quote text for SQL.
''' </summary>
Partial Public Class clsNewSalesReturn

    ''' <summary>A date inside SQL text.</summary>
    Private Const SQLDateFormat As String = "yyyy-MM-dd"
    ''' <summary>Sequence the revisions' keys (intRevTxnNo) are drawn from, one of their own as each document's revisions have.</summary>
    Private Const gc_SalesReturnRevSeq As String = "SaleRetMasterRev"

    ''' <summary>Decimal places a returned quantity is rounded to before it is compared.</summary>
    Private ReadOnly Property gDecimalPlace As Integer
        Get
            Return g_DecimalPlace
        End Get
    End Property

    ''' <summary>The logged-in user who saves.</summary>
    Private NotInheritable Class PI_System
        Public Shared ReadOnly Property UserID As String
            Get
                Return g_CurrentUser.UserID
            End Get
        End Property
    End Class

    ''' <summary>
    ''' How a new return number is made (SaveMaster): strTxnNoCPrefix and a space in front of the
    ''' sequence; when strTxnNoByPeriod is set, "[" after it, and when it is ByPeriod, today's date
    ''' in m_gstrMonthsStr after that.
    ''' </summary>
    Private NotInheritable Class clsSYSConst
        Public Const m_gstrMonthsStr As String = "yyyyMM"

        Public NotInheritable Class TxnCodeNumerator
            Public Const ByPeriod As String = "P"
        End Class

        Public NotInheritable Class m_gEnumNCSSynConfig
            Public Const strTxnNoByPeriod As String = ""
            Public Const strTxnNoCPrefix As String = "SR"
        End Class
    End Class

    ''' <summary>The text as an SQL string literal, quotes included.</summary>
    Private NotInheritable Class SqlFormat
        Public Shared Function QuoteText(ByVal value As Object) As String
            Return QuotedStr(value)
        End Function
    End Class

    ''' <summary>The text with each quote doubled, for use inside an SQL string literal.</summary>
    Private Shared Function FixSingleQuote(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

    ''' <summary>The text with each quote doubled; SaveMaster puts the return number inside its own quotes.</summary>
    Private Shared Function SafeSQL(ByVal value As Object) As String
        Return FixQuote(value)
    End Function

End Class

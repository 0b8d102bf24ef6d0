''' <summary>
''' Names the delivery order's pieces use and no piece declares: the numbering of a new delivery
''' order, dates inside SQL text, the rounding of balances, the user who converts and approves,
''' and the helpers that quote text for SQL.
''' </summary>
Partial Public Class clsNewSalesDeliveryOrder

    ''' <summary>A date inside SQL text.</summary>
    Private Const sDateFmt As String = "yyyy-MM-dd"

    ''' <summary>
    ''' How a new delivery order number ends: gTxnDateOption equal to gEnumTxnDate adds today's date
    ''' in gTxnDateFormat; gTxnNoPrefix goes in front of the sequence.
    ''' </summary>
    Private Const gEnumTxnDate As String = ""
    Private Const gTxnDateOption As String = "DATE"
    Private Const gTxnDateFormat As String = "yyyyMMdd"
    Private Const gTxnNoPrefix As String = "DO"

    ''' <summary>Text inside an SQL string literal (gEmu.EncodeString) and the main connection (esvc).</summary>
    Private NotInheritable Class gEmu
        Public Shared Function EncodeString(ByVal value As Object) As String
            Return FixQuote(value)
        End Function
    End Class

    Private NotInheritable Class esvc
        Public Shared Function SafeSqlLiteral(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        Public Shared ReadOnly Property MainDBSetting As DBsetting
            Get
                Return g_DbConnection
            End Get
        End Property
    End Class

    ''' <summary>The logged-in user.</summary>
    Private NotInheritable Class clsMisc
        Public Shared ReadOnly Property UserID As String
            Get
                Return g_CurrentUser.UserID
            End Get
        End Property
    End Class

End Class

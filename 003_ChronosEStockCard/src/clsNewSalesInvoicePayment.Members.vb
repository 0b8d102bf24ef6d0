''' <summary>
''' Helper the invoice payment's queries call and no piece declares.
''' </summary>
Partial Public Class clsNewSalesInvoicePayment

    ''' <summary>The text as an SQL string literal, quotes included.</summary>
    Private Shared Function ToANSIQuotes(ByVal value As Object) As String
        Return QuotedStr(value)
    End Function

End Class

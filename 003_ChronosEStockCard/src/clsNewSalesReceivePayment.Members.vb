''' <summary>
''' Names the receive-payment class uses and no piece declares: the numbering of a new payment,
''' dates inside SQL text and the quoting of a search text.
''' </summary>
Partial Public Class clsNewSalesReceivePayment

    ''' <summary>A date inside SQL text, and the date part of a new payment number.</summary>
    Private Const DateFormat As String = "yyyy-MM-dd"

    ''' <summary>
    ''' How a new payment number is made (SaveMaster): SPNOUnnoClientID and "-" in front of the
    ''' sequence; when SPNO_BY_MMYY is set, "-SP-" after it, and when it equals SettingEnabled,
    ''' today's date after that.
    ''' </summary>
    Private Const SPNOUnnoClientID As String = "RP"
    Private Const SPNO_BY_MMYY As String = ""
    Private Const SettingEnabled As String = "Y"

    ''' <summary>The value as an SQL string literal, quotes included (the number saved, a search text).</summary>
    Private Shared Function parseSQL(ByVal value As Object) As String
        Return "'" & FixQuote(value) & "'"
    End Function

End Class

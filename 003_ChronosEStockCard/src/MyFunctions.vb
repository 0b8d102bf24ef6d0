Namespace My

    ''' <summary>
    ''' SQL text helpers the IN postings call as My.Functions.
    ''' </summary>
    Friend NotInheritable Class Functions

        ''' <summary>Text for a quoted SQL value: each ' doubled.</summary>
        Public Shared Function ReplaceQuoteChar(ByVal value As Object) As String
            Return FixQuote(value)
        End Function

        ''' <summary>Format of the dates written into the SQL text.</summary>
        Public Const fmtSQLDate As String = "yyyy-MM-dd HH:mm:ss"

    End Class

End Namespace

''' <summary>
''' Result of merging a document's lines that share the same key fields.
''' </summary>
Public Enum Summarize_Status
    Summarize_Ok
    Summarize_NoTable
    Summarize_MissingColumn
    Summarize_Failed
End Enum

''' <summary>
''' Merges the rows of a document's line table that share the same values in the key fields into
''' one row, adding up the sum fields; the first row of each group keeps the others' totals and
''' the others are deleted. A filter (DataTable.Select syntax) limits which rows take part;
''' Nothing or an empty filter takes every live row. A blank name among the sum fields names no
''' column and is passed over (the cash sale passes one).
''' </summary>
Public NotInheritable Class SummarizeRows

    Private Sub New()
    End Sub

    Public Shared Function Summarize(ByVal table As DataTable, ByVal keyFields() As String, ByVal sumFields() As String, ByVal filter As Object) As Summarize_Status
        If table Is Nothing Then Return Summarize_Status.Summarize_NoTable
        sumFields = Array.FindAll(sumFields, Function(name) name <> String.Empty)
        For Each name As String In keyFields
            If Not table.Columns.Contains(name) Then Return Summarize_Status.Summarize_MissingColumn
        Next
        For Each name As String In sumFields
            If Not table.Columns.Contains(name) Then Return Summarize_Status.Summarize_MissingColumn
        Next
        Try
            Dim rows() As DataRow
            Dim expr As String = If(filter Is Nothing, String.Empty, filter.ToString)
            If expr.Trim = String.Empty Then
                rows = table.Select()
            Else
                rows = table.Select(expr)
            End If
            Dim firstOfKey As New Dictionary(Of String, DataRow)
            For Each row As DataRow In rows
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim parts As New List(Of String)
                For Each name As String In keyFields
                    parts.Add(Common.GetString(row(name)))
                Next
                Dim key As String = String.Join(ChrW(1), parts.ToArray)
                Dim first As DataRow = Nothing
                If firstOfKey.TryGetValue(key, first) Then
                    For Each name As String In sumFields
                        first(name) = Common.GetDouble(first(name)) + Common.GetDouble(row(name))
                    Next
                    row.Delete()
                Else
                    firstOfKey.Add(key, row)
                End If
            Next
            Return Summarize_Status.Summarize_Ok
        Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is EvaluateException OrElse TypeOf ex Is SyntaxErrorException
            Return Summarize_Status.Summarize_Failed
        End Try
    End Function

End Class

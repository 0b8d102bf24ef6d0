''' <summary>
''' Table helpers for in-memory DataSets. SelectDistinct keeps the first row of each distinct
''' combination of the named fields, with all the source's columns, in a new table.
''' </summary>
Public Class DataSetHelper

    ''' <summary>
    ''' FieldNames and MoreFieldNames are comma-separated column names (MoreFieldNames may be
    ''' Nothing or empty); together they form the key. Deleted rows are skipped and the rows keep
    ''' the source order. For example, rows A/1, A/2, B/1 on "ItemCode" give A/1 and B/1.
    ''' </summary>
    Public Function SelectDistinct(ByVal TableName As String, ByVal SourceTable As DataTable, ByVal FieldNames As String, ByVal MoreFieldNames As String) As DataTable
        Dim dt As DataTable = SourceTable.Clone()
        dt.TableName = TableName
        Dim keys As New List(Of String)
        For Each s As String In (FieldNames & "," & MoreFieldNames).Split(","c)
            If s.Trim <> String.Empty Then keys.Add(s.Trim)
        Next
        Dim seen As New Dictionary(Of String, Boolean)
        For Each dr As DataRow In SourceTable.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            Dim key As New System.Text.StringBuilder
            For Each k As String In keys
                key.Append(dr(k).ToString).Append(ChrW(0))
            Next
            If Not seen.ContainsKey(key.ToString) Then
                seen.Add(key.ToString, True)
                dt.ImportRow(dr)
            End If
        Next
        Return dt
    End Function

End Class

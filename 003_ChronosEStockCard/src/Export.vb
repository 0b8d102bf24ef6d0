''' <summary>
''' Writes a DataTable out as comma-separated text: ExportToExcel builds the whole file in memory,
''' with a header row of column names and then one line per row, each line ending in a bare line
''' feed. It hands the text to SaveToFile, which creates or overwrites the file and writes it in one
''' call. An error in either step is stored in ErrInfo and rethrown.
''' </summary>
Public Class Export
    Public Function ExportToExcel(ByVal SavePathFilename As String, ByVal objDataReader As DataTable, Optional ByRef ErrInfo As String = "") As Boolean
        Dim i As Integer
        Dim Row As DataRow
        Dim myStringBuilder As New System.Text.StringBuilder()
        ExportToExcel = False

        Try
            For i = 0 To objDataReader.Columns.Count - 1
                myStringBuilder.Append(objDataReader.Columns.Item(i).ColumnName)
                ' The comma goes only between columns, so no line ends with a separator.
                If i <> objDataReader.Columns.Count - 1 Then
                    myStringBuilder.Append(",")
                End If
            Next
            myStringBuilder.Append(vbLf)

            For Each Row In objDataReader.Rows
                For i = 0 To objDataReader.Columns.Count - 1
                    myStringBuilder.Append(Chr(34))
                    ' DBNull becomes an empty quoted field, and embedded quotes are doubled, e.g.
                    ' He said "hi" is written as "He said ""hi""".
                    myStringBuilder.Append(IIf(IsDBNull(Row.Item(i)), "", Row.Item(i)).ToString.Replace("""", """"""))
                    myStringBuilder.Append(Chr(34))
                    If i <> objDataReader.Columns.Count - 1 Then
                        myStringBuilder.Append(",")
                    End If
                Next
                myStringBuilder.Append(vbLf)
            Next

            If Not SaveToFile(SavePathFilename, myStringBuilder, ErrInfo) Then
                ErrInfo = ErrInfo
                Return False
            Else
                ExportToExcel = True
            End If

        Catch ex As Exception
            ErrInfo = (ex.Message)
            Throw
        Finally
            objDataReader = Nothing
            myStringBuilder = Nothing
        End Try
    End Function

    Private Function SaveToFile(ByVal SavePathFilename As String, ByVal myStringBuilder As System.Text.StringBuilder, Optional ByRef ErrInfo As String = "") As Boolean
        ' FileMode.Create truncates any existing file, so the seek to the end lands at offset 0
        ' and the file holds only this export.
        Dim objFilestream As New System.IO.FileStream(SavePathFilename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim objStreamWriter As New System.IO.StreamWriter(objFilestream)
        SaveToFile = False

        Try
            With objStreamWriter
                .BaseStream.Seek(0, System.IO.SeekOrigin.End)
                ' WriteLine adds a line terminator after the builder's final line feed, so the
                ' file ends with one extra line break.
                .WriteLine(myStringBuilder)
                .Close()
            End With
            SaveToFile = True
        Catch ex As Exception
            ErrInfo = (ex.Message)
            Throw
        Finally
            myStringBuilder = Nothing
            objStreamWriter.Dispose()
            objFilestream.Dispose()
            objStreamWriter = Nothing
            objFilestream = Nothing
        End Try
    End Function
End Class

Imports System.Data.SqlClient

Partial Public Class XtraFrmExport

    ''' <summary>Module whose rows are exported from the tables that hold several modules' rows (column module).</summary>
    Private Const gFilterValue As String = "STK"

    ''' <summary>
    ''' The database name of a table code or of a column caption of the selected table: a caption
    ''' listed in tblGLColumn gives its col_dbname; anything else (a table code is its table's name)
    ''' is given back trimmed.
    ''' </summary>
    Private Function GetTableName(ByVal name As String) As String
        If name Is Nothing Then Return String.Empty
        If lstboxTable.SelectedIndex >= 0 AndAlso lstboxTable.SelectedIndex < alTableCode.Count Then
            Try
                Using conn As New SqlConnection(g_DbConnection.DBConnectionString)
                    conn.Open()
                    Using cmd As New SqlCommand("SELECT TOP 1 col_dbname FROM tblGLColumn WHERE col_tablecode = @tableCode AND desc_en = @caption", conn)
                        cmd.Parameters.AddWithValue("@tableCode", CStr(alTableCode(lstboxTable.SelectedIndex)))
                        cmd.Parameters.AddWithValue("@caption", name)
                        Dim dbName As Object = cmd.ExecuteScalar()
                        If dbName IsNot Nothing AndAlso Not IsDBNull(dbName) Then Return dbName.ToString.Trim
                    End Using
                End Using
            Catch ex As SqlException
            End Try
        End If
        Return name.Trim
    End Function

End Class

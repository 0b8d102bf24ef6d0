''' <summary>
''' Replaces the entire contents of one settings table with rows queued in memory. Callers pass a
''' connection holder and table name to the constructor, queue Settings values with AddUpdateRow,
''' then call UpdateSettings. UpdateSettings opens the connection, deletes every row inside a
''' transaction, sends one batch with an INSERT per queued value (in_pda as '1' or '0', company_id
''' unquoted) and commits. The queue is emptied before the batch runs, so after a failure rows must
''' be queued again. It returns "Success", an error text (an exception rolls back; a -1 row count
''' empties the table and commits), or "No update required" when nothing was queued.
''' </summary>
Public Class clsSettings
    Structure Settings
        Public label_name As String
        Public in_pda As Boolean
        Public field_name As String
        Public field_group As String
        Public company_id As Integer
    End Structure

    Dim arr As ArrayList = Nothing
    Dim db As DBsetting = Nothing
    Dim _table As String

    Public Sub New(ByRef db As DBsetting, tname As String)
        Me.db = db
        arr = New ArrayList
        _table = tname
    End Sub

    Public Sub AddUpdateRow(ByVal row As Settings)
        arr.Add(row)
    End Sub


    Public Function UpdateSettings() As String
        Dim cmd As New SqlClient.SqlDataAdapter
        Dim str As New System.Text.StringBuilder
        Dim setting As New Settings
        Dim tran As SqlClient.SqlTransaction = Nothing
        Try : db.OpenDB()

            If arr.Count > 0 Then
                cmd.InsertCommand = New SqlClient.SqlCommand
                cmd.InsertCommand.Connection = db.DBConnection
                tran = db.DBConnection.BeginTransaction()
                cmd.InsertCommand.Transaction = tran
                cmd.InsertCommand.CommandType = CommandType.Text
                cmd.InsertCommand.CommandText = "DELETE From " & _table
                cmd.InsertCommand.ExecuteNonQuery()

                For i As Integer = 0 To arr.Count - 1
                    setting = CType(arr(i), Settings)
                    str.Append("INSERT into " & _table)
                    str.Append("(label_name, in_pda, field_name, field_group, company_id) VALUES ('" & Replace(setting.label_name, "'", "''") & "', ")
                    If setting.in_pda Then
                        str.Append("'1', ")
                    Else
                        str.Append("'0', ")
                    End If

                    str.Append("'" & Replace(setting.field_name, "'", "''") & "', ")
                    str.Append("'" & Replace(setting.field_group, "'", "''") & "', ")
                    str.Append("" & setting.company_id & "); ")
                Next

                arr.Clear()

                cmd.InsertCommand.CommandText = str.ToString()
                str = Nothing
                Dim chk As Integer = cmd.InsertCommand.ExecuteNonQuery()

                If chk = -1 Then
                    cmd.InsertCommand.CommandText = "DELETE From " & _table
                    cmd.InsertCommand.ExecuteNonQuery()
                    tran.Commit()
                    tran = Nothing
                    db.CloseDB()
                    Return "Error in updating settings. Please try again"

                Else
                    tran.Commit()
                    tran = Nothing
                    cmd.Dispose()
                    db.CloseDB()
                    Return "Success"
                End If

            End If

        Catch ex As Exception
            If tran IsNot Nothing Then
                Try : tran.Rollback() : Catch : End Try
            End If
            Return ex.ToString()
        Finally

            db.CloseDB()

        End Try


        Return "No update required"

    End Function
End Class

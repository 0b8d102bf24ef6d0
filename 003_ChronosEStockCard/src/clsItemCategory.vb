' Queues item category records in memory and writes them to the database as text commands. Callers
' add ItemCategoryTable rows to the insert, modified or delete lists. Save then sends every queued
' insert as one batch, and Update sends every modified row as one batch. Void acts on a single ID
' at once. Each method opens the shared DBsetting connection first and closes it before returning,
' and Save and Update empty their list so the same rows are not sent twice.
Imports System.Data
Imports System.Text
Public Class clsItemCategory


    Private dbSetting As DBsetting

    ''' <summary>
    ''' Each list holds boxed ItemCategoryTable copies, so changing the caller's variable after
    ''' adding it does not alter the queued row.
    ''' </summary>
    Private insertCollection As ArrayList
    Private modifiedCollection As ArrayList
    Private deleteCollection As ArrayList

    ''' <summary>
    ''' One category row as passed to the add methods; when sent, most string fields are quoted
    ''' through fSecureThenUnsecure, the Boolean columns become 0 or 1 and the Double columns are
    ''' written as numbers.
    ''' </summary>
    Public Structure ItemCategoryTable
        Dim strCode As String
        Dim strDesc As String
        Dim intStatusID As Integer
        Dim strOriginalCode As String 'To store original code when editing
        Dim intCompanyID As Integer
        Dim intItemCategoryID As Integer
        Dim StrReserveCol1 As String
        Dim StrReserveCol2 As String
        Dim StrReserveCol3 As String
        Dim StrReserveCol4 As String
        Dim StrReserveCol5 As String
        Dim StrReserveCol6 As String
        Dim StrReserveCol7 As String
        Dim StrReserveCol8 As String
        Dim bReserveCol9 As Boolean
        Dim bReserveCol10 As Boolean
        ''' <summary>
        ''' Held as text; Save and Update treat Nothing, blank text or the sentinel date in their
        ''' checks as no value.
        ''' </summary>
        Dim dtReserveCol11 As String
        Dim dtReserveCol12 As String
        Dim StrReserveCol13 As Double
        Dim StrReserveCol14 As Double
        Dim StrReserveCol15 As String
    End Structure

    Public Sub New(ByRef dbSetting As DBsetting)
        Me.dbSetting = dbSetting
        insertCollection = New ArrayList
        modifiedCollection = New ArrayList
        deleteCollection = New ArrayList
    End Sub

    ''' <summary>
    ''' Only queues the row; nothing reaches the database until Save is called.
    ''' </summary>
    Public Sub AddInsertRow(ByVal InsertRow As ItemCategoryTable)
        Me.insertCollection.Add(InsertRow)
    End Sub
    ''' <summary>
    ''' Queued rows wait for Update.
    ''' </summary>
    Public Sub AddModifiedRow(ByVal ModifedRow As ItemCategoryTable)
        Me.modifiedCollection.Add(ModifedRow)
    End Sub
    Public Sub AddDeleteRow(ByVal AddDeleteRow As ItemCategoryTable)
        Me.deleteCollection.Add(AddDeleteRow)
    End Sub

    Public Function Save() As String
        Dim tmpInsertRow As ItemCategoryTable
        Dim strSQL As New StringBuilder
        Dim SQLCmd As SqlClient.SqlDataAdapter
        ' The connection opens before the count check, so an empty queue still opens it and then
        ' closes it.
        Me.dbSetting.OpenDB()
        'Check For Insert Record
        If Me.insertCollection.Count > 0 Then
            'Call SQL Sequence 
            SQLCmd = New SqlClient.SqlDataAdapter
            ' The adapter only carries the command: its InsertCommand is run directly with
            ' ExecuteNonQuery, and no Fill or Update is called.
            SQLCmd.InsertCommand = New SqlClient.SqlCommand
            SQLCmd.InsertCommand.Connection = Me.dbSetting.DBConnection
            SQLCmd.InsertCommand.CommandType = CommandType.Text

            ' A first command runs on its own before the batch text is built, reusing the same
            ' command object whose text is replaced later.
            SQLCmd.InsertCommand.CommandText = ""
            SQLCmd.InsertCommand.ExecuteNonQuery()
            Dim intRecAffected As Integer
            For intLoopCount As Integer = 0 To Me.insertCollection.Count - 1
                'Loop for each record need to update
                tmpInsertRow = CType(Me.insertCollection.Item(intLoopCount), ItemCategoryTable)

                ' Every queued row appends its statement to the one builder, so all inserts go to
                ' the server in a single ExecuteNonQuery.
                strSQL.Append("")
                strSQL.Append("")
                strSQL.Append("")
                strSQL.Append("")
                ' Text fields go through fSecureThenUnsecure, so an embedded apostrophe, as in
                ' it's, arrives doubled as it''s and stays inside its quotes.
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.strCode))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.strDesc))
                strSQL.Append("")
                strSQL.Append(tmpInsertRow.intStatusID)
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol1))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol2))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol3))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol4))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol5))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol6))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol7))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol8))
                strSQL.Append("")
                ' Boolean reserve columns are written as digits: True gives 1, False gives 0.
                If tmpInsertRow.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                strSQL.Append("")
                If tmpInsertRow.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                ' Nothing, blank text, or text that parses to the sentinel date in the comparison
                ' takes the first branch; VB converts that string to a Date before comparing, so
                ' any format naming the same day matches too. Other text, even text that is not a
                ' date, is appended with its apostrophes doubled.
                If tmpInsertRow.dtReserveCol11 Is Nothing OrElse tmpInsertRow.dtReserveCol11.Trim = String.Empty OrElse (IsDate(tmpInsertRow.dtReserveCol11) = True AndAlso CDate(tmpInsertRow.dtReserveCol11) = "1800-1-1") Then
                    strSQL.Append("")
                Else
                    strSQL.Append("")
                    strSQL.Append(tmpInsertRow.dtReserveCol11.Replace("'", "''"))
                    strSQL.Append("")
                End If
                ' Same rule as the column above, applied to dtReserveCol12.
                If tmpInsertRow.dtReserveCol12 Is Nothing OrElse tmpInsertRow.dtReserveCol12.Trim = String.Empty OrElse (IsDate(tmpInsertRow.dtReserveCol12) = True AndAlso CDate(tmpInsertRow.dtReserveCol12) = "1800-1-1") Then
                    strSQL.Append("")
                Else
                    strSQL.Append("")
                    strSQL.Append(tmpInsertRow.dtReserveCol12.Replace("'", "''"))
                    strSQL.Append("")
                End If
                strSQL.Append("")
                ' The Double columns are appended with StringBuilder's default formatting, which
                ' follows the current culture's decimal separator.
                strSQL.Append(tmpInsertRow.StrReserveCol13)
                strSQL.Append("")
                strSQL.Append(tmpInsertRow.StrReserveCol14)
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpInsertRow.StrReserveCol15))
                strSQL.Append("")
                strSQL.Append(tmpInsertRow.intCompanyID)
                strSQL.Append("")
            Next
            'Remove Insert Row to avoid data entry again
            Me.insertCollection.Clear()
            ' The queue was cleared just above, before execution, so these rows are not resent by
            ' a later Save even if this call throws.
            SQLCmd.InsertCommand.CommandText = strSQL.ToString
            ' The text is already copied into CommandText, so the builder is dropped.
            strSQL = Nothing
            ' For a batch, the count covers the rows the statements report, and is -1 when none of
            ' them reports one.
            intRecAffected = SQLCmd.InsertCommand.ExecuteNonQuery
            'Check any record affected
            If intRecAffected = -1 Then
                'Destory all unused Object
                SQLCmd.InsertCommand.CommandText = ""
                ' A closing command runs on both branches before the adapter is disposed and the
                ' connection closed.
                SQLCmd.InsertCommand.ExecuteNonQuery()
                'no record affected
                SQLCmd.Dispose()
                Me.dbSetting.CloseDB()
                Return ""
            Else
                'Destory all unused Object
                SQLCmd.InsertCommand.CommandText = ""
                SQLCmd.InsertCommand.ExecuteNonQuery()
                'Record updated
                SQLCmd.Dispose()
                Me.dbSetting.CloseDB()
                Return ""
            End If
        Else
            ' Nothing was queued; the connection opened above is closed without running any
            ' command.
            Me.dbSetting.CloseDB()
            'No Record Update
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Sends every queued modified row as one batch, in the same order as Save: open, initial
    ''' command, build, execute, closing command.
    ''' </summary>
    Public Function Update() As String
        Dim tmpUpdateRow As ItemCategoryTable
        Dim strSQL As New StringBuilder
        Dim SQLCmd As SqlClient.SqlDataAdapter

        Me.dbSetting.OpenDB()
        'Check For Update Record
        If Me.modifiedCollection.Count > 0 Then
            'Call SQL Sequence
            SQLCmd = New SqlClient.SqlDataAdapter
            SQLCmd.InsertCommand = New SqlClient.SqlCommand
            SQLCmd.InsertCommand.Connection = Me.dbSetting.DBConnection
            SQLCmd.InsertCommand.CommandType = CommandType.Text

            SQLCmd.InsertCommand.CommandText = ""
            SQLCmd.InsertCommand.ExecuteNonQuery()

            Dim intRecAffected As Integer
            For intLoopCount As Integer = 0 To Me.modifiedCollection.Count - 1
                'Loop for each record need to update
                tmpUpdateRow = CType(Me.modifiedCollection.Item(intLoopCount), ItemCategoryTable)

                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.strCode))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.strDesc))
                strSQL.Append("")
                strSQL.Append(tmpUpdateRow.intStatusID)
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol1))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol2))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol3))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol4))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol5))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol6))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol7))
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol8))
                strSQL.Append("")
                If tmpUpdateRow.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                strSQL.Append("")
                If tmpUpdateRow.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If

                If tmpUpdateRow.dtReserveCol11 Is Nothing OrElse tmpUpdateRow.dtReserveCol11.Trim = String.Empty OrElse (IsDate(tmpUpdateRow.dtReserveCol11) = True AndAlso CDate(tmpUpdateRow.dtReserveCol11) = "1800-1-1") Then
                    strSQL.Append("")
                Else
                    strSQL.Append("")
                    strSQL.Append(tmpUpdateRow.dtReserveCol11.Replace("'", "''"))
                    strSQL.Append("")
                End If
                If tmpUpdateRow.dtReserveCol12 Is Nothing OrElse tmpUpdateRow.dtReserveCol12.Trim = String.Empty OrElse (IsDate(tmpUpdateRow.dtReserveCol12) = True AndAlso CDate(tmpUpdateRow.dtReserveCol12) = "1800-1-1") Then
                    strSQL.Append("")
                Else
                    strSQL.Append("")
                    strSQL.Append(tmpUpdateRow.dtReserveCol12.Replace("'", "''"))
                    strSQL.Append("")
                End If
                strSQL.Append("")
                strSQL.Append(tmpUpdateRow.StrReserveCol13)
                strSQL.Append("")
                strSQL.Append(tmpUpdateRow.StrReserveCol14)
                strSQL.Append("")
                strSQL.Append(fSecureThenUnsecure(tmpUpdateRow.StrReserveCol15))
                ' Each row's statement ends with intItemCategoryID, in the place where Save puts
                ' the company ID.
                strSQL.Append("" & tmpUpdateRow.intItemCategoryID & "")
            Next
            'Remove Update Row to avoid data duplicate record
            Me.modifiedCollection.Clear()
            SQLCmd.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing
            ' -1 marks a batch where no statement reported a row count; both branches still run
            ' the closing command and close the connection.
            intRecAffected = SQLCmd.InsertCommand.ExecuteNonQuery
            'Check any record affected
            If intRecAffected = -1 Then
                'Destory all unused Object
                SQLCmd.InsertCommand.CommandText = ""
                SQLCmd.InsertCommand.ExecuteNonQuery()
                'No Record affected 
                SQLCmd.Dispose()
                Me.dbSetting.CloseDB()
                Return ""
            Else
                'Destory all unused Object
                SQLCmd.InsertCommand.CommandText = ""

                SQLCmd.InsertCommand.ExecuteNonQuery()
                'Record updated
                SQLCmd.Dispose()
                Me.dbSetting.CloseDB()
                Return ""
            End If
        Else
            'No Record Update
            Me.dbSetting.CloseDB()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Runs immediately for one ID and touches none of the queued lists, so pending inserts or
    ''' edits stay queued.
    ''' </summary>
    Public Function Void(ByVal ItemCategoryID As Integer) As String
        Dim SQLCmd As New SqlClient.SqlDataAdapter
        Me.dbSetting.OpenDB()
        SQLCmd.InsertCommand = New SqlClient.SqlCommand
        SQLCmd.InsertCommand.Connection = Me.dbSetting.DBConnection
        SQLCmd.InsertCommand.CommandType = CommandType.Text
        ' The ID is an Integer, so its decimal digits are joined straight into the command text
        ' without quoting.
        SQLCmd.InsertCommand.CommandText = "" & ItemCategoryID & ""
        Dim intRecAffected As Integer = SQLCmd.InsertCommand.ExecuteNonQuery
        ' Any count other than -1, including 0, takes the first branch; both branches dispose and
        ' close in the same way.
        If intRecAffected <> -1 Then
            'Record void
            SQLCmd.Dispose()
            Me.dbSetting.CloseDB()
            Return ""
        Else
            'Void Fail
            SQLCmd.Dispose()
            Me.dbSetting.CloseDB()
            Return ""
        End If
    End Function

    ''' <summary>The text with each apostrophe doubled, for a value inside quotes in SQL.</summary>
    Private Shared Function fSecureThenUnsecure(ByVal value As Object) As String
        ' Save and Update send every string field except the two date columns through here; those
        ' two double their apostrophes with Replace inline.
        Return FixQuote(value)
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        ''' <summary>
        ''' A Const in a NotInheritable class, read as clsItemCategory.Column.RUN_NO without any
        ''' instance.
        ''' </summary>
        Public Const RUN_NO As String = "item_category_id"
    End Class
End Class

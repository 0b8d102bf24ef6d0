' Queues item group rows in memory and writes them to tblItemGroup as SQL text built by string
' concatenation. Callers add rows with AddInsertRow or AddModifiedRow, then call Save or Update.
' Those open the connection held by the DBsetting object, join one INSERT or UPDATE statement per
' queued row into a single command, run it with one ExecuteNonQuery and empty the queue. Void
' bypasses the queues and sets one row's status to 0 at once. Save, Update and Void report their
' outcome as the string "Success" or "Fail" rather than a Boolean.
Imports System.Text
Imports System.Data.SqlClient

Public Class clsItemGroup
    ' Get Database Setting from Main Form.
    Private objDBSetting As DBsetting
    ' Data Collection for Insert, Modify and Delete Mode.
    Private ArrayListForInsert As ArrayList
    ''' <summary>
    ''' Filled by AddModifiedRow and read only by Update, which clears it the same way Save clears
    ''' the insert queue.
    ''' </summary>
    Private ArrayListForModify As ArrayList
    Private ArrayListForDelete As ArrayList

    ' Class Initialization.
    Sub New(ByRef dbSetting As DBsetting)
        ' Pass value.
        objDBSetting = dbSetting

        ' Each instance starts with its own empty queues, so rows queued on one clsItemGroup are
        ' never seen by another.
        ArrayListForInsert = New ArrayList()
        ArrayListForModify = New ArrayList()
        ArrayListForDelete = New ArrayList()
    End Sub

    ' Insert all item group in the Arraylist Colllection.
    Public Sub AddInsertRow(ByVal InsertRow As ItemGroupTable)
        ' Add data List.
        ArrayListForInsert.Add(InsertRow)
    End Sub

    ' Modify all item group in the Arraylist Colllection.
    Public Sub AddModifiedRow(ByVal ModifedRow As ItemGroupTable)
        ' Add data List.
        ArrayListForModify.Add(ModifedRow)
    End Sub

    ' Update Inactive Status.
    Public Sub AddDeleteRow(ByVal AddDeleteRow As ItemGroupTable)
        ' Add data List.
        ArrayListForDelete.Add(AddDeleteRow)
    End Sub

    ' Save Data into table of ItemGroup - Insert Mode.
    Public Function Save() As String
        ' The adapter is used only as a holder for its InsertCommand, which carries the connection
        ' and each statement run here.
        Dim dbAccess As SqlDataAdapter
        Dim sqlCmd As StringBuilder
        Dim affectedRow As Integer
        ' This starting value is replaced by each queued row inside the loop.
        Dim ItemGroupObject As New ItemGroupTable

        ' One builder collects every INSERT statement, so all queued rows go to the server as a
        ' single command text.
        sqlCmd = New StringBuilder()

        ' Open Database Connection.
        objDBSetting.OpenDB()

        ' Check whether the collection have any data.
        If ArrayListForInsert.Count > 0 Then
            ' The adapter and command are created only when rows are queued, so an empty queue
            ' runs no SQL at all.
            dbAccess = New SqlDataAdapter
            dbAccess.InsertCommand = New SqlCommand
            dbAccess.InsertCommand.Connection = objDBSetting.DBConnection
            dbAccess.InsertCommand.CommandType = CommandType.Text
            ' Runs first on the same connection, so any tblItemGroup row whose ID is 0 is removed
            ' before the queued inserts run.
            dbAccess.InsertCommand.CommandText = "delete from tblItemGroup where intItemGroupID=0"
            dbAccess.InsertCommand.ExecuteNonQuery()

            ' Loop the collection to get data.
            For nCount As Integer = 0 To ArrayListForInsert.Count - 1

                ' The cast assumes every queued entry came through AddInsertRow as an
                ' ItemGroupTable.
                ItemGroupObject = DirectCast(ArrayListForInsert(nCount), ItemGroupTable)

                ' Statements are appended back to back with no separator; with two queued rows the
                ' builder holds two complete INSERT statements, one after the other.
                sqlCmd.Append("INSERT INTO tblItemGroup(")
                sqlCmd.Append("strCode,")
                sqlCmd.Append("strDesc,")
                sqlCmd.Append("intStatusID,")
                sqlCmd.Append("StrReserveCol1,")
                sqlCmd.Append("StrReserveCol2,")
                sqlCmd.Append("StrReserveCol3,")
                sqlCmd.Append("StrReserveCol4,")
                sqlCmd.Append("StrReserveCol5,")
                sqlCmd.Append("StrReserveCol6,")
                sqlCmd.Append("StrReserveCol7,")
                sqlCmd.Append("StrReserveCol8,")
                sqlCmd.Append("bReserveCol9,")
                sqlCmd.Append("bReserveCol10,")
                sqlCmd.Append("dtReserveCol11,")
                sqlCmd.Append("dtReserveCol12,")
                sqlCmd.Append("StrReserveCol13,")
                sqlCmd.Append("StrReserveCol14,")
                sqlCmd.Append("StrReserveCol15,")
                sqlCmd.Append("intCompanyID)")
                sqlCmd.Append("VALUES(")

                ' Text values pass through ReplaceSingleQuote and are wrapped in N'...' so they
                ' are sent as Unicode literals.
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.strCode) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.strDesc) & "',")
                ' Integer fields are appended as bare numbers with no quotes.
                sqlCmd.Append(ItemGroupObject.intStatusID & ",")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol1) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol2) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol3) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol4) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol5) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol6) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol7) & "',")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol8) & "',")
                ' Booleans are written as the literals 0 and 1: True gives "1," and False gives
                ' "0,".
                If ItemGroupObject.bReserveCol9 = False Then
                    sqlCmd.Append(0 & ",")
                Else
                    sqlCmd.Append(1 & ",")
                End If
                If ItemGroupObject.bReserveCol10 = False Then
                    sqlCmd.Append(0 & ",")
                Else
                    sqlCmd.Append(1 & ",")
                End If
                ' A Nothing date string becomes SQL NULL, the same as a blank one.
                If ItemGroupObject.dtReserveCol11 IsNot Nothing Then
                    ' Because And binds tighter than OrElse, this reads as "blank, or (a date and
                    ' equal to midnight)". So "   " becomes NULL, "12:00:00 AM" also becomes NULL
                    ' because it equals CDate's time-only value, and other date text is quoted
                    ' without an N prefix.
                    If ItemGroupObject.dtReserveCol11.Trim = String.Empty OrElse IsDate(ItemGroupObject.dtReserveCol11) And ItemGroupObject.dtReserveCol11 = CDate("12:00:00 AM") Then
                        sqlCmd.Append("NULL" & ",")
                    Else
                        sqlCmd.Append("'" & ReplaceSingleQuote(ItemGroupObject.dtReserveCol11) & "',")
                    End If
                Else
                    sqlCmd.Append("NULL" & ",")
                End If

                If ItemGroupObject.dtReserveCol12 IsNot Nothing Then
                    If ItemGroupObject.dtReserveCol12.Trim = String.Empty OrElse IsDate(ItemGroupObject.dtReserveCol12) And ItemGroupObject.dtReserveCol12 = CDate("12:00:00 AM") Then
                        sqlCmd.Append("NULL" & ",")
                    Else
                        sqlCmd.Append("'" & ReplaceSingleQuote(ItemGroupObject.dtReserveCol12) & "',")
                    End If
                Else
                    sqlCmd.Append("NULL" & ",")
                End If

                ' These two Double fields are appended as bare numbers, without quotes or
                ' ReplaceSingleQuote.
                sqlCmd.Append(ItemGroupObject.StrReserveCol13 & ",")
                sqlCmd.Append(ItemGroupObject.StrReserveCol14 & ",")
                sqlCmd.Append("N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol15) & "',")
                ' The company ID closes the VALUES list, and the next row's INSERT follows
                ' straight after the closing bracket.
                sqlCmd.Append(ItemGroupObject.intCompanyID & ")")

            Next

            'Clear all data collection.
            ArrayListForInsert.Clear()

            ' The whole batch replaces the cleanup statement as the command text, and one
            ' ExecuteNonQuery then runs every insert.
            dbAccess.InsertCommand.CommandText = sqlCmd.ToString()
            ' The queue was cleared before this point, so a failed execution does not leave rows
            ' queued for a retry.
            sqlCmd = Nothing

            ' For a multi-statement batch the returned count covers the rows reported by all of
            ' its statements.
            affectedRow = dbAccess.InsertCommand.ExecuteNonQuery()

            ' ExecuteNonQuery returns -1 when no row count is reported, and only that value is
            ' treated as failure. A batch that affects zero rows returns 0 and still reports
            ' Success.
            If affectedRow = -1 Then

                ' Drop temp tables, sp and user function.
                dbAccess.InsertCommand.CommandText = "DROP PROCEDURE SP_ADD_item_group"
                ' Both branches drop SP_ADD_item_group on this connection and then dispose and
                ' close the same way; only the returned string differs.
                dbAccess.InsertCommand.ExecuteNonQuery()

                ' Destroy.
                dbAccess.Dispose()

                ' Close database connection.
                objDBSetting.CloseDB()

                ' Error Massage.
                Return "Fail"
            Else
                ' Drop temp tables, sp and user function.
                dbAccess.InsertCommand.CommandText = "DROP PROCEDURE SP_ADD_item_group"
                dbAccess.InsertCommand.ExecuteNonQuery()

                ' Destroy.
                dbAccess.Dispose()

                ' Close database connection.
                objDBSetting.CloseDB()

                ' Success message.
                Return "Success"
            End If
        End If

        ' Reached only when nothing was queued, so Success here means no statement ran.
        Return "Success"
    End Function

    ' Update data into table of ItemGroup - Modify Mode.
    Public Function Update() As String
        ' Update follows the same flow as Save, but builds UPDATE statements keyed on
        ' intItemGroupID.
        Dim dbAccess As SqlDataAdapter
        Dim sqlCmd As StringBuilder
        Dim affectedRow As Integer
        Dim ItemGroupObject As New ItemGroupTable

        sqlCmd = New StringBuilder()

        ' Open Database Connection.
        objDBSetting.OpenDB()

        ' Check whether the collection have any data.
        If ArrayListForModify.Count > 0 Then
            ' When nothing is queued, this block is skipped and the method only closes the
            ' connection before returning Success.
            dbAccess = New SqlDataAdapter
            dbAccess.InsertCommand = New SqlCommand
            dbAccess.InsertCommand.Connection = objDBSetting.DBConnection
            dbAccess.InsertCommand.CommandType = CommandType.Text
            ' The same ID-0 cleanup as Save runs before the batch.
            dbAccess.InsertCommand.CommandText = "delete from tblItemGroup where intItemGroupID=0"
            dbAccess.InsertCommand.ExecuteNonQuery()

            ' Loop the collection to get data.
            For nCount As Integer = 0 To ArrayListForModify.Count - 1

                ' Only ItemGroupTable entries added through AddModifiedRow are expected here.
                ItemGroupObject = DirectCast(ArrayListForModify(nCount), ItemGroupTable)

                ' Build the query statement. 
                sqlCmd.Append("UPDATE  tblItemGroup ")
                ' Every updatable column is rewritten from the queued row, so a field left as
                ' Nothing or default overwrites the stored value.
                sqlCmd.Append("SET  strCode=N'" & ReplaceSingleQuote(ItemGroupObject.strCode) & "', ")
                sqlCmd.Append("strDesc=N'" & ReplaceSingleQuote(ItemGroupObject.strDesc) & "', ")
                sqlCmd.Append("intStatusID=" & ItemGroupObject.intStatusID & ", ")
                sqlCmd.Append("StrReserveCol1=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol1) & "', ")
                sqlCmd.Append("StrReserveCol2=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol2) & "', ")
                sqlCmd.Append("StrReserveCol3=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol3) & "', ")
                sqlCmd.Append("StrReserveCol4=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol4) & "', ")
                sqlCmd.Append("StrReserveCol5=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol5) & "', ")
                sqlCmd.Append("StrReserveCol6=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol6) & "', ")
                sqlCmd.Append("StrReserveCol7=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol7) & "', ")
                sqlCmd.Append("StrReserveCol8=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol8) & "', ")
                ' The flags become 0 or 1, for example "bReserveCol9=1, " for True.
                If ItemGroupObject.bReserveCol9 = False Then
                    sqlCmd.Append("bReserveCol9=" & 0 & ", ")
                Else
                    sqlCmd.Append("bReserveCol9=" & 1 & ", ")
                End If
                If ItemGroupObject.bReserveCol10 = False Then
                    sqlCmd.Append("bReserveCol10=" & 0 & ", ")
                Else
                    sqlCmd.Append("bReserveCol10=" & 1 & ", ")
                End If
                ' Blank, Nothing or midnight-only text sets the column to NULL; other date text is
                ' quoted as written.
                If ItemGroupObject.dtReserveCol11 IsNot Nothing Then
                    ' Same precedence as in Save: blank text, or a date equal to midnight, gives
                    ' NULL.
                    If ItemGroupObject.dtReserveCol11.Trim = String.Empty OrElse IsDate(ItemGroupObject.dtReserveCol11) And ItemGroupObject.dtReserveCol11 = CDate("12:00:00 AM") Then
                        sqlCmd.Append("dtReserveCol11=NULL,")
                    Else
                        sqlCmd.Append("dtReserveCol11='" & ReplaceSingleQuote(ItemGroupObject.dtReserveCol11) & "', ")
                    End If
                Else
                    sqlCmd.Append("dtReserveCol11=NULL,")
                End If

                If ItemGroupObject.dtReserveCol12 IsNot Nothing Then
                    If ItemGroupObject.dtReserveCol12.Trim = String.Empty OrElse IsDate(ItemGroupObject.dtReserveCol12) And ItemGroupObject.dtReserveCol12 = CDate("12:00:00 AM") Then
                        sqlCmd.Append("dtReserveCol12=NULL,")
                    Else
                        sqlCmd.Append("dtReserveCol12='" & ReplaceSingleQuote(ItemGroupObject.dtReserveCol12) & "', ")
                    End If
                Else
                    sqlCmd.Append("dtReserveCol12=NULL,")
                End If

                ' The Doubles go in as unquoted numbers, as in Save.
                sqlCmd.Append("StrReserveCol13=" & ItemGroupObject.StrReserveCol13 & ", ")
                sqlCmd.Append("StrReserveCol14=" & ItemGroupObject.StrReserveCol14 & ", ")
                ' This is the last SET item, so it has no trailing comma.
                sqlCmd.Append("StrReserveCol15=N'" & ReplaceSingleQuote(ItemGroupObject.StrReserveCol15) & "' ")
                ' The trailing space separates this statement's WHERE value from the next row's
                ' UPDATE keyword.
                sqlCmd.Append("WHERE intItemGroupID =" & ItemGroupObject.intItemGroupID & " ")

            Next

            'Clear all data collection.
            ArrayListForModify.Clear()

            ' All queued UPDATE statements run in one ExecuteNonQuery call.
            dbAccess.InsertCommand.CommandText = sqlCmd.ToString()
            sqlCmd = Nothing

            ' The count can be 0 when no ID matches, and that is still treated as Success.
            affectedRow = dbAccess.InsertCommand.ExecuteNonQuery()

            ' As in Save, only -1 from ExecuteNonQuery produces "Fail".
            If affectedRow = -1 Then
                ' Drop temp tables, sp and user function.
                dbAccess.InsertCommand.CommandText = "DROP PROCEDURE SP_UP_item_group"
                dbAccess.InsertCommand.ExecuteNonQuery()

                ' Destroy.
                dbAccess.Dispose()

                ' Close database connection.
                objDBSetting.CloseDB()

                ' Error Massage.
                Return "Fail"
            Else

                ' Drop temp tables, sp and user function.
                dbAccess.InsertCommand.CommandText = "DROP PROCEDURE SP_UP_item_group"
                ' Both branches drop SP_UP_item_group, then dispose the adapter and close the
                ' connection.
                dbAccess.InsertCommand.ExecuteNonQuery()

                ' Destroy.
                dbAccess.Dispose()

                ' Close database connection.
                objDBSetting.CloseDB()

                ' Success message.
                Return "Success"
            End If
          
        End If

        ' Close database connection.
        objDBSetting.CloseDB()

        ' Success message.
        Return "Success"
    End Function

    ' Void data in the list and set inactive into table of ItemGroup - void Mode.
    Public Function Void(ByVal ItemGroupID As Integer) As String
        ' Void runs at once rather than queuing: it sets intStatusID to 0 for the given ID and
        ' returns "Fail" only on -1. For example, ID 7 matching no row gives a count of 0, which
        ' still returns Success.
        Dim dbAccess As SqlDataAdapter
        ' Holds the ExecuteNonQuery count, which is compared only against -1.
        Dim affectedRow As Integer

        ' Open Database Connection.
        objDBSetting.OpenDB()

        ' Create a new SqlDataAdapter.
        dbAccess = New SqlDataAdapter

        ' Create the InsertCommand.
        dbAccess.InsertCommand = New SqlCommand

        ' Set the command's connection.
        dbAccess.InsertCommand.Connection = objDBSetting.DBConnection

        ' Set the command type to Text.
        dbAccess.InsertCommand.CommandType = CommandType.Text

        ' Set the command
        dbAccess.InsertCommand.CommandText = "update tblItemGroup set intStatusID = 0 where intItemGroupID = " & ItemGroupID & " "

        ' Execute query and return the affected row.
        affectedRow = dbAccess.InsertCommand.ExecuteNonQuery()

        ' Checks if query excuted.
        If affectedRow = -1 Then

            ' Delete.
            dbAccess.Dispose()

            ' Close database connection.
            objDBSetting.CloseDB()

            ' Error Massage 
            Return "Fail"
        End If

        ' Destroy.
        dbAccess.Dispose()

        ' Close database connection.
        objDBSetting.CloseDB()

        ' Success message.
        Return "Success"
    End Function

    ' Hold data variable in the temporary class.
    Public Structure ItemGroupTable
        ''' <summary>
        ''' Each queued row is one of these values. Save and Update read the fields below, but
        ''' neither writes strOriginalCode into SQL.
        ''' </summary>
        Dim strCode As String
        Dim strDesc As String
        Dim intStatusID As Integer
        Dim strOriginalCode As String
        Dim intCompanyID As Integer
        ''' <summary>
        ''' Ignored by Save's INSERT column list; Update uses it only in its WHERE clause.
        ''' </summary>
        Dim intItemGroupID As Integer
        Dim StrReserveCol1 As String
        Dim StrReserveCol2 As String
        Dim StrReserveCol3 As String
        Dim StrReserveCol4 As String
        Dim StrReserveCol5 As String
        Dim StrReserveCol6 As String
        Dim StrReserveCol7 As String
        Dim StrReserveCol8 As String
        ''' <summary>
        ''' Both Boolean fields are stored as 0 or 1.
        ''' </summary>
        Dim bReserveCol9 As Boolean
        Dim bReserveCol10 As Boolean
        ''' <summary>
        ''' The date fields are held as text and are either written quoted or turned into NULL by
        ''' Save and Update.
        ''' </summary>
        Dim dtReserveCol11 As String
        Dim dtReserveCol12 As String
        ''' <summary>
        ''' Typed as Double despite the Str prefix; Save and Update append it as a bare number.
        ''' </summary>
        Dim StrReserveCol13 As Double
        Dim StrReserveCol14 As Double
        Dim StrReserveCol15 As String
    End Structure


    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        ''' <summary>
        ''' This holds only a name string; Void takes the numeric ID as an Integer, and nothing in
        ''' this class reads this constant.
        ''' </summary>
        Public Const RUN_NO As String = "item_group_id"
    End Class
End Class

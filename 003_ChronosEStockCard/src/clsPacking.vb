''' <summary>
''' Queues packing records in memory and writes them to the Packing table as batched literal SQL on
''' the connection supplied by a DBsetting. Callers add rows with AddRow or AddUpdateRow, then call
''' Save or Update. Each of those builds one multi-statement batch from its queue, runs it once, and
''' clears that queue only if the batch runs without an exception. Both switch the session to SET
''' DATEFORMAT DMY before the batch and back to MDY afterwards, on the same open connection, so
''' quoted date text is read day-first. Void blanks a single row by PackID at once, without
''' queueing, and all three report their outcome as a message string.
''' </summary>
Public Class clsPacking
    ''' <summary>
    ''' Supplies OpenDB, CloseDB and the DBConnection that every command here runs on. The SET
    ''' DATEFORMAT calls only take effect because the batch that follows uses that same connection.
    ''' </summary>
    Dim mDBSetting As DBsetting
    ''' <summary>
    ''' Rows waiting for Save. A Save batch that throws leaves them queued, so the next Save sends
    ''' them again.
    ''' </summary>
    Dim ListInsert As ArrayList
    ''' <summary>
    ''' Rows waiting for Update, matched to table rows by intPackID. They are cleared under the same
    ''' rule as ListInsert.
    ''' </summary>
    Dim ListUpdate As ArrayList
    ''' <summary>
    ''' One row of Packing. Save never writes intPackID, and Update uses it only in its WHERE
    ''' clause. dtReserveCol11/12 are held as text, and StrReserveCol13/14 are Doubles written
    ''' unquoted.
    ''' </summary>
    Public Structure PackingTable
        Dim strCode As String
        Dim strDesc As String
        Dim intStatusID As Integer
        Dim intPackID As Integer
        Dim intCompanyID As Integer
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
        Dim dtReserveCol11 As String
        Dim dtReserveCol12 As String
        Dim StrReserveCol13 As Double
        Dim StrReserveCol14 As Double
        Dim StrReserveCol15 As String

    End Structure
    ''' <summary>
    ''' Keeps the given DBsetting and starts with empty queues. Nothing touches the database until
    ''' Save, Update or Void is called.
    ''' </summary>
    Sub New(ByRef dbSetting As DBsetting)
        mDBSetting = dbSetting
        ListInsert = New ArrayList
        ListUpdate = New ArrayList
    End Sub
    ''' <summary>
    ''' PackingTable is a Structure, so the ArrayList stores a boxed copy, and later changes to the
    ''' caller's variable do not reach the queued row. Duplicates are not checked, so adding the
    ''' same row twice inserts it twice.
    ''' </summary>
    Public Sub AddRow(ByVal AddRow As PackingTable)


        ListInsert.Add(AddRow)

    End Sub
    ''' <summary>
    ''' Queues a row for Update. A row whose intPackID matches nothing updates zero rows and raises
    ''' no error.
    ''' </summary>
    Public Sub AddUpdateRow(ByVal AddUpdateRow As PackingTable)
        ListUpdate.Add(AddUpdateRow)
    End Sub
    ''' <summary>
    ''' With an empty queue it still opens and closes the database and returns "No data need
    ''' update". Otherwise all queued rows go to the server in one ExecuteNonQuery. On an exception
    ''' it tries to restore MDY, closes the connection and rethrows, keeping the queue intact.
    ''' </summary>
    Public Function Save() As String
        Dim str As New System.Text.StringBuilder
        Dim rPacking As PackingTable
        mDBSetting.OpenDB()
        If ListInsert.Count > 0 Then
            Dim Adapter As New SqlClient.SqlDataAdapter
            Adapter.InsertCommand = New SqlClient.SqlCommand
            Adapter.InsertCommand.Connection = mDBSetting.DBConnection
            Adapter.InsertCommand.CommandType = CommandType.Text
            ' This is a session setting, so quoted dates in the batch below are read day-first.
            ' Each exit path of this branch resets it to MDY.
            Adapter.InsertCommand.CommandText = "SET DATEFORMAT DMY;"
            Adapter.InsertCommand.ExecuteNonQuery()
            For i As Integer = 0 To ListInsert.Count - 1
                rPacking = CType(ListInsert.Item(i), PackingTable)
                ' Each row appends one complete INSERT ending in "; ", so N queued rows give N
                ' statements in the same command text. The column order here must match the order
                ' of the values appended below.
                str.Append("Insert into Packing( PackCode, PackName, StatusID, ")
                str.Append(" ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5, ReserveCol6, ReserveCol7, ReserveCol8, ReserveCol9, ReserveCol10 ")
                str.Append(", ReserveCol11, ReserveCol12, ReserveCol13, ReserveCol14, ReserveCol15, CompanyID)")
                str.Append(" values ( '")
                ' Each text value passes through EscapeQuote before it is placed between single
                ' quotes in the literal SQL.
                str.Append(EscapeQuote(rPacking.strCode))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.strDesc))
                str.Append("', ")
                str.Append(rPacking.intStatusID)
                str.Append(", '")
                str.Append(EscapeQuote(rPacking.StrReserveCol1))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol2))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol3))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol4))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol5))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol6))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol7))
                str.Append("', '")
                str.Append(EscapeQuote(rPacking.StrReserveCol8))
                str.Append("', ")
                ' Booleans become the bare literals 0 or 1.
                If rPacking.bReserveCol9 = False Then
                    str.Append(0)
                Else
                    str.Append(1)
                End If
                str.Append(", ")
                If rPacking.bReserveCol10 = False Then
                    str.Append(0)
                Else
                    str.Append(1)
                End If

                ' Nothing, blank text, or text that parses as a date equal to the 12:00:00 AM
                ' literal is written as SQL Null. Anything else is sent quoted for the server to
                ' parse under DMY. IsDate and CDate use the client culture, so the client's check
                ' and the server's reading can disagree.
                If rPacking.dtReserveCol11 Is Nothing OrElse rPacking.dtReserveCol11.Trim = String.Empty OrElse (IsDate(rPacking.dtReserveCol11) AndAlso CDate(rPacking.dtReserveCol11) = "#12:00:00 AM#") Then
                    str.Append(", Null")
                Else
                    str.Append(", '")
                    str.Append(EscapeQuote(rPacking.dtReserveCol11))
                    str.Append("' ")

                End If
                If rPacking.dtReserveCol12 Is Nothing OrElse rPacking.dtReserveCol12.Trim = String.Empty OrElse (IsDate(rPacking.dtReserveCol12) AndAlso CDate(rPacking.dtReserveCol12) = "#12:00:00 AM#") Then
                    str.Append(", Null")
                Else
                    str.Append(", '")
                    str.Append(EscapeQuote(rPacking.dtReserveCol12))
                    str.Append("' ")

                End If
                str.Append(", ")
                ' InvariantCulture keeps "." as the decimal separator, so 2.5 is written as 2.5. A
                ' comma-decimal culture would write 2,5, which adds an extra value to the list.
                str.Append(rPacking.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                str.Append(", ")
                str.Append(rPacking.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                str.Append(", '")
                str.Append(EscapeQuote(rPacking.StrReserveCol15))
                str.Append("', ")
                str.Append(rPacking.intCompanyID)
                str.Append("); ")

            Next
            Adapter.InsertCommand.CommandText = str.ToString
            ' The finished batch text now lives only in CommandText.
            str = Nothing
            Dim intResult As Integer
            Try
                ' For a batch this is the total number of rows affected across all statements. A
                ' result of -1 means no count was reported.
                intResult = Adapter.InsertCommand.ExecuteNonQuery
            Catch
                Try
                    ' This reset is best effort: its own failure is swallowed, so the original
                    ' exception is the one rethrown.
                    Adapter.InsertCommand.CommandText = " SET DATEFORMAT MDY;"
                    Adapter.InsertCommand.ExecuteNonQuery()
                Catch
                End Try
                Adapter.Dispose()
                mDBSetting.CloseDB()
                Throw
            End Try
            ' The queue is cleared before the result is checked, so the -1 path also drops the
            ' queued rows.
            ListInsert.Clear()
            If intResult = -1 Then

                Adapter.InsertCommand.CommandText = " SET DATEFORMAT MDY;"
                Adapter.InsertCommand.ExecuteNonQuery()
                Adapter.Dispose()
                mDBSetting.CloseDB()
                Return "Error While Inserting Packing"

            Else
                Adapter.InsertCommand.CommandText = " SET DATEFORMAT MDY;"
                Adapter.InsertCommand.ExecuteNonQuery()
                Adapter.Dispose()
                mDBSetting.CloseDB()
                Return "Packing table has been updated"
            End If
        End If
        mDBSetting.CloseDB()
        Return "No data need update"
    End Function
    ''' <summary>
    ''' Works like Save but for ListUpdate: one UPDATE per queued row, keyed on PackID, sent as a
    ''' single batch under DMY. It uses the same error handling and queue clearing. The adapter is
    ''' only a holder for its InsertCommand, which here carries UPDATE text.
    ''' </summary>
    Public Function Update() As String
        Dim rPacking As PackingTable
        Dim str As New System.Text.StringBuilder
        mDBSetting.OpenDB()
        If ListUpdate.Count > 0 Then
            Dim Adapter As New SqlClient.SqlDataAdapter
            Adapter.InsertCommand = New SqlClient.SqlCommand
            Adapter.InsertCommand.Connection = mDBSetting.DBConnection
            Adapter.InsertCommand.CommandType = CommandType.Text
            Adapter.InsertCommand.CommandText = "SET DATEFORMAT DMY;"
            Adapter.InsertCommand.ExecuteNonQuery()
            For i As Integer = 0 To ListUpdate.Count - 1
                rPacking = CType(ListUpdate.Item(i), PackingTable)
                ' Every listed column is overwritten from the structure, so a field the caller
                ' left unset is still written over the stored value.
                str.Append("Update Packing set PackCode = '")
                str.Append(EscapeQuote(rPacking.strCode))
                str.Append("',PackName = '")
                str.Append(EscapeQuote(rPacking.strDesc))
                str.Append("', StatusID = ")
                str.Append(rPacking.intStatusID)
                str.Append(",   ReserveCol1 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol1))
                str.Append("' ,   ReserveCol2 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol2))
                str.Append("',   ReserveCol3 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol3))
                str.Append("',   ReserveCol4 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol4))
                str.Append("',   ReserveCol5 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol5))
                str.Append("',   ReserveCol6 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol6))
                str.Append("',   ReserveCol7 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol7))
                str.Append("',   ReserveCol8 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol8))
                str.Append("',   ReserveCol9 = ")
                If rPacking.bReserveCol9 = False Then
                    str.Append(0)
                Else
                    str.Append(1)
                End If
                str.Append(",   ReserveCol10 = ")
                If rPacking.bReserveCol10 = False Then
                    str.Append(0)
                Else
                    str.Append(1)
                End If
                ' Applies the same empty-date rule as Save: such values become Null.
                If rPacking.dtReserveCol11 Is Nothing OrElse rPacking.dtReserveCol11.Trim = String.Empty OrElse (IsDate(rPacking.dtReserveCol11) AndAlso CDate(rPacking.dtReserveCol11) = "#12:00:00 AM#") Then
                    str.Append(", ReserveCol11 = Null ")
                Else
                    str.Append(", ReserveCol11 = '")
                    str.Append(EscapeQuote(rPacking.dtReserveCol11))
                    str.Append("' ")

                End If
                If rPacking.dtReserveCol12 Is Nothing OrElse rPacking.dtReserveCol12.Trim = String.Empty OrElse (IsDate(rPacking.dtReserveCol12) AndAlso CDate(rPacking.dtReserveCol12) = "#12:00:00 AM#") Then
                    str.Append(", ReserveCol12 = Null ")
                Else
                    str.Append(", ReserveCol12 = '")
                    str.Append(EscapeQuote(rPacking.dtReserveCol12))
                    str.Append("' ")
                End If

                str.Append(",   ReserveCol13 = ")
                str.Append(rPacking.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                str.Append(",   ReserveCol14 = ")
                str.Append(rPacking.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                str.Append(",   ReserveCol15 = '")
                str.Append(EscapeQuote(rPacking.StrReserveCol15))
                ' PackID is the only filter. A PackID not in the table makes that statement update
                ' no rows, and the rest of the batch still runs.
                str.Append("'  Where " & _
                   "  PackID = " & rPacking.intPackID & ";")
            Next
            Adapter.InsertCommand.CommandText = str.ToString
            str = Nothing
            Dim intResult As Integer
            Try
                intResult = Adapter.InsertCommand.ExecuteNonQuery
            Catch
                Try
                    Adapter.InsertCommand.CommandText = " SET DATEFORMAT MDY;"
                    Adapter.InsertCommand.ExecuteNonQuery()
                Catch
                End Try
                Adapter.Dispose()
                mDBSetting.CloseDB()
                Throw
            End Try
            ' As in Save, the queue is cleared before the result check.
            ListUpdate.Clear()
            If intResult = -1 Then
                Adapter.InsertCommand.CommandText = " SET DATEFORMAT MDY;"
                Adapter.InsertCommand.ExecuteNonQuery()
                Adapter.Dispose()
                mDBSetting.CloseDB()
                Return "Error While Updating Packing"
            Else
                Adapter.InsertCommand.CommandText = " SET DATEFORMAT MDY;"
                Adapter.InsertCommand.ExecuteNonQuery()
                Adapter.Dispose()
                mDBSetting.CloseDB()
                Return "Packing table has been updated"
            End If
        Else
            mDBSetting.CloseDB()
            Return "No data need update"
        End If

    End Function
    ''' <summary>
    ''' Runs at once rather than through a queue. It sets StatusID to 8 and blanks the text columns
    ''' and ReserveCol9/10 for one PackID, leaving ReserveCol11 to 14 and CompanyID unchanged. No
    ''' DATEFORMAT switch is made because no dates are written. For PackID 42 the statement ends
    ''' "Where PackID = 42;".
    ''' </summary>
    Public Function Void(ByVal PackID As Integer) As String
        Dim Adapter As New SqlClient.SqlDataAdapter
        mDBSetting.OpenDB()
        Adapter.InsertCommand = New SqlClient.SqlCommand
        Adapter.InsertCommand.Connection = mDBSetting.DBConnection
        Adapter.InsertCommand.CommandType = CommandType.Text
        Adapter.InsertCommand.CommandText = "Update Packing set  PackCode = '', PackName = '', " & _
                                            " StatusID = 8, " & _
                                            " ReserveCol1 = '',  ReserveCol2 = '', ReserveCol3 = '', " & _
                                            " ReserveCol4 = '',  ReserveCol5 = '', ReserveCol6 = '', " & _
                                            " ReserveCol7 = '',  ReserveCol8 = '', ReserveCol9 = '', " & _
                                            " ReserveCol10 = 0,  ReserveCol15 = '' Where PackID = " & PackID & ";"
        Dim intResult As Integer = Adapter.InsertCommand.ExecuteNonQuery
        ' Any count other than -1 returns the success message, including 0 when no row has that
        ' PackID.
        If intResult <> -1 Then
            Adapter.Dispose()
            mDBSetting.CloseDB()
            Return " Packing Table is updated"
        Else
            Adapter.Dispose()
            mDBSetting.CloseDB()

            Return "Error While void Packing"

        End If

    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        ''' <summary>
        ''' Update's WHERE clause and Void both filter on this column.
        ''' </summary>
        Public Const RUN_NO As String = "PackID"
    End Class
End Class

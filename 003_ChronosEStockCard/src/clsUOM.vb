' Queues unit-of-measure rows in memory and writes them to the tbUOM table as one SQL batch inside
' a transaction. Rows go in through AddRow (for inserts) or AddUpdateRow (for updates), and Save
' or Update then drains its own queue. Each of these builds a single text command from the queued
' rows, runs it on the connection held by the shared DBsetting object, and commits or rolls back
' on that same command object. Void is separate: it changes one row's intRecordStatus by ID
' straight away, with no queue and no explicit transaction.
Imports System.Text
Public Class clsUOM
    ''' <summary>
    ''' Shared by Save, Update and Void; each opens it with OpenDB and closes it with CloseDB before
    ''' returning or rethrowing.
    ''' </summary>
    Dim objDBsetting As DBsetting
    ''' <summary>
    ''' Pending inserts, filled by AddRow and emptied by Save.
    ''' </summary>
    Dim ArrUOM As ArrayList
    ''' <summary>
    ''' Pending updates, filled by AddUpdateRow and emptied by Update; it is independent of ArrUOM,
    ''' so calling Save never touches these rows.
    ''' </summary>
    Dim ArrUpdateUOM As ArrayList

    ''' <summary>
    ''' Both queues start empty, so Save or Update called before any row is added only opens and
    ''' closes the database and returns "NoRow".
    ''' </summary>
    Sub New(ByRef dbSetting As DBsetting)
        objDBsetting = dbSetting

        ArrUOM = New ArrayList
        ArrUpdateUOM = New ArrayList
    End Sub

    ''' <summary>
    ''' One tbUOM row; Save writes every field except intUOMID, which only Update reads, as the key
    ''' in its WHERE clause.
    ''' </summary>
    Structure UOMTable
        Public strCode As String
        Public strDesc As String
        Public intStatusID As Integer
        Public intUOMID As Integer
        Public intCompanyID As Integer
        Public StrReserveCol1 As String
        Public StrReserveCol2 As String
        Public StrReserveCol3 As String
        Public StrReserveCol4 As String
        Public StrReserveCol5 As String
        Public StrReserveCol6 As String
        Public StrReserveCol7 As String
        Public StrReserveCol8 As String
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        ''' <summary>
        ''' Text rather than a Date: Save and Update write it quoted as given, or write NULL when it
        ''' is blank or equals the CDate sentinel used in those methods.
        ''' </summary>
        Public dtReserveCol11 As String
        Public dtReserveCol12 As String
        ''' <summary>
        ''' A Double despite the Str prefix; it is written unquoted with invariant formatting, so it
        ''' must stay numeric.
        ''' </summary>
        Public StrReserveCol13 As Double
        Public StrReserveCol14 As Double
        Public StrReserveCol15 As String
    End Structure

    ''' <summary>
    ''' UOMTable is a structure, so the queue holds a copy and later changes to the caller's
    ''' variable do not reach the saved row.
    ''' </summary>
    Public Sub AddRow(ByVal AddRow As UOMTable)
        ArrUOM.Add(AddRow)
    End Sub

    Public Sub AddUpdateRow(ByVal AddUpdateRow As UOMTable)
        ArrUpdateUOM.Add(AddUpdateRow)
    End Sub

    ''' <summary>
    ''' Returns "NoRow" for an empty queue, "Rollback" when the batch reports -1 rows affected, and
    ''' "Saved" after a commit; a failing batch is rolled back and its exception is rethrown to the
    ''' caller.
    ''' </summary>
    Public Function Save() As String
        Dim strSQLQueryString As New StringBuilder
        ' Opened before the count check, so the empty branch at the end must still call CloseDB.
        objDBsetting.OpenDB()
        If ArrUOM.Count > 0 Then
            Dim xSqlDA As New SqlClient.SqlDataAdapter

            xSqlDA.InsertCommand = New SqlClient.SqlCommand
            xSqlDA.InsertCommand.Connection = objDBsetting.DBConnection
            xSqlDA.InsertCommand.CommandType = CommandType.Text
            ' Runs as its own command on the same connection the batch and the COMMIT or ROLLBACK
            ' use later, so the transaction opened here spans them. With XACT_ABORT on, a runtime
            ' error in the batch makes SQL Server roll the whole transaction back.
            xSqlDA.InsertCommand.CommandText = "SET XACT_ABORT ON " & vbCrLf & " BEGIN TRANSACTION" & vbCrLf
            xSqlDA.InsertCommand.ExecuteNonQuery()

            ' Appends one INSERT statement per queued row to a single string, so all rows reach
            ' the server in one ExecuteNonQuery call.
            For i As Integer = 0 To ArrUOM.Count - 1
                Dim objUOM As UOMTable = CType(ArrUOM.Item(i), UOMTable)
                With objUOM
                    strSQLQueryString.Append("INSERT INTO tbUOM " &
                        "(strUOMCode, " &
                        "strDescription, " &
                        "intStatusID, " &
                        "StrReserveCol1, " &
                        "StrReserveCol2, " &
                        "StrReserveCol3, " &
                        "StrReserveCol4, " &
                        "StrReserveCol5, ")
                    strSQLQueryString.Append("StrReserveCol6, " &
                        "StrReserveCol7, " &
                        "StrReserveCol8, " &
                        "bReserveCol9, " &
                        "bReserveCol10, ")
                    strSQLQueryString.Append("dtReserveCol11, " &
                        "dtReserveCol12, " &
                        "StrReserveCol13, " &
                        "StrReserveCol14, " &
                        "StrReserveCol15, " &
                        "intCompanyID)")
                    ' The values below must follow the column list above exactly; adding or moving
                    ' a column means changing both lists and the UPDATE in Update.
                    strSQLQueryString.Append("VALUES ('")
                    'Code
                    strSQLQueryString.Append(ReplaceQuote(.strCode))
                    strSQLQueryString.Append("','")
                    'Description
                    strSQLQueryString.Append(ReplaceQuote(.strDesc))
                    strSQLQueryString.Append("',")
                    'STatus
                    strSQLQueryString.Append(.intStatusID)
                    strSQLQueryString.Append(",'")

                    'ReserveText1
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol1))
                    strSQLQueryString.Append("','")
                    'ReserveText2
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol2))
                    strSQLQueryString.Append("','")
                    'ReserveText3
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol3))
                    strSQLQueryString.Append("','")
                    'ReserveText4
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol4))
                    strSQLQueryString.Append("','")
                    'ReserveText5
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol5))
                    strSQLQueryString.Append("','")
                    'ReserveText6
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol6))
                    strSQLQueryString.Append("','")
                    'ReserveText7
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol7))
                    strSQLQueryString.Append("','")
                    'ReserveText8
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol8))
                    strSQLQueryString.Append("',")

                    'ReserveFlag1
                    If .bReserveCol9 = False Then
                        strSQLQueryString.Append(0)
                    Else
                        strSQLQueryString.Append(1)
                    End If
                    strSQLQueryString.Append(",")
                    'ReserveFlag2
                    If .bReserveCol10 = False Then
                        strSQLQueryString.Append(0)
                    Else
                        strSQLQueryString.Append(1)
                    End If

                    'Reserver Date1
                    If .dtReserveCol11 Is Nothing OrElse CStr(.dtReserveCol11).Trim = String.Empty OrElse (IsDate(.dtReserveCol11) AndAlso .dtReserveCol11 = CDate("Jan 1, 1900")) Then
                        strSQLQueryString.Append(", NULL")
                    Else
                        strSQLQueryString.Append(",'")
                        strSQLQueryString.Append(ReplaceQuote(.dtReserveCol11))
                        strSQLQueryString.Append("'")
                    End If

                    'Reserver Date2
                    If .dtReserveCol12 Is Nothing OrElse CStr(.dtReserveCol12).Trim = String.Empty OrElse (IsDate(.dtReserveCol12) AndAlso .dtReserveCol12 = CDate("Jan 1, 1900")) Then
                        strSQLQueryString.Append(", NULL")
                    Else
                        strSQLQueryString.Append(",'")
                        strSQLQueryString.Append(ReplaceQuote(.dtReserveCol12))
                        strSQLQueryString.Append("'")
                    End If
                    strSQLQueryString.Append(",")

                    'ReserveNumber1
                    strSQLQueryString.Append(.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    strSQLQueryString.Append(",")
                    'ReserveNumber2
                    strSQLQueryString.Append(.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    strSQLQueryString.Append(",'")
                    'ReserveText15
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol15))
                    strSQLQueryString.Append("',")

                    'Company
                    strSQLQueryString.Append(.intCompanyID)
                    strSQLQueryString.Append(")")
                End With
            Next
            ' The queue is emptied before the batch runs, so after a failure or a rollback the
            ' rows are gone and must be added again to retry.
            ArrUOM.Clear()
            xSqlDA.InsertCommand.CommandText = strSQLQueryString.ToString
            strSQLQueryString = Nothing
            Dim rSaveRow As Integer
            ' The catch below has no filter, so any error from the batch is handled there.
            Try
                rSaveRow = xSqlDA.InsertCommand.ExecuteNonQuery
            Catch
                Try
                    ' The @@TRANCOUNT guard avoids an error when XACT_ABORT has already rolled the
                    ' transaction back. The inner empty catch stops a failed rollback from
                    ' replacing the original exception.
                    xSqlDA.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                    xSqlDA.InsertCommand.ExecuteNonQuery()
                Catch
                End Try
                xSqlDA.Dispose()
                objDBsetting.CloseDB()
                ' Rethrows the batch's own exception after the adapter and connection are
                ' released.
                Throw
            End Try
            ' ExecuteNonQuery adds up the rows affected by the batch's INSERTs, so -1 means no
            ' count came back; that case rolls back and is reported as "Rollback".
            If rSaveRow = -1 Then
                xSqlDA.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                xSqlDA.InsertCommand.ExecuteNonQuery()
                xSqlDA.Dispose()
                objDBsetting.CloseDB()
                Return "Rollback"
            Else
                xSqlDA.InsertCommand.CommandText = "COMMIT TRANSACTION"
                xSqlDA.InsertCommand.ExecuteNonQuery()
                xSqlDA.Dispose()
                objDBsetting.CloseDB()
                Return "Saved"
            End If
        Else
            ' Closes the connection opened above, with no transaction ever started.
            objDBsetting.CloseDB()
            Return "NoRow"
        End If
    End Function

    ''' <summary>
    ''' Mirrors Save step for step, but drains ArrUpdateUOM and builds UPDATE statements keyed on
    ''' intUOMID; its return values and failure handling are the same as Save's.
    ''' </summary>
    Public Function Update() As String
        Dim strSQLQueryString As New StringBuilder

        objDBsetting.OpenDB()

        If ArrUpdateUOM.Count > 0 Then

            Dim xSqlDA As New SqlClient.SqlDataAdapter

            xSqlDA.InsertCommand = New SqlClient.SqlCommand
            xSqlDA.InsertCommand.Connection = objDBsetting.DBConnection
            xSqlDA.InsertCommand.CommandType = CommandType.Text
            xSqlDA.InsertCommand.CommandText = "SET XACT_ABORT ON " & vbCrLf & " BEGIN TRANSACTION" & vbCrLf
            xSqlDA.InsertCommand.ExecuteNonQuery()

            ' One UPDATE per queued row; every column except intCompanyID is overwritten with the
            ' row's values, including reserve columns the caller left at their defaults.
            For i As Integer = 0 To ArrUpdateUOM.Count - 1
                Dim objUOM As UOMTable = CType(ArrUpdateUOM.Item(i), UOMTable)
                With objUOM
                    strSQLQueryString.Append("UPDATE tbUOM " &
                        "Set strUOMCode = '")
                    'Code
                    strSQLQueryString.Append(ReplaceQuote(.strCode))
                    strSQLQueryString.Append("', " &
                        "strDescription = '")
                    'Desc
                    strSQLQueryString.Append(ReplaceQuote(.strDesc))
                    strSQLQueryString.Append("', " &
                        "intStatusID = ")
                    'STatus
                    strSQLQueryString.Append(.intStatusID)
                    strSQLQueryString.Append(", " &
                        "StrReserveCol1 = '")
                    'ReserveText1
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol1))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol2 = '")
                    'ReserveText2
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol2))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol3 = '")
                    'ReserveText3
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol3))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol4 = '")
                    'ReserveText4
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol4))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol5 = '")
                    'ReserveText5
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol5))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol6 = '")
                    'ReserveText6
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol6))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol7 = '")
                    'ReserveText7
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol7))
                    strSQLQueryString.Append("', " &
                        "StrReserveCol8 = '")
                    'ReserveText8
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol8))
                    strSQLQueryString.Append("', " &
                        "bReserveCol9 = ")
                    'ReserveFlag1
                    If .bReserveCol9 = False Then
                        strSQLQueryString.Append(0)
                    Else
                        strSQLQueryString.Append(1)
                    End If
                    strSQLQueryString.Append(", " &
                        "bReserveCol10 = ")
                    'ReserveFlag2
                    If .bReserveCol10 = False Then
                        strSQLQueryString.Append(0)
                    Else
                        strSQLQueryString.Append(1)
                    End If

                    'Reserver Date1
                    If .dtReserveCol11 Is Nothing OrElse CStr(.dtReserveCol11).Trim = String.Empty OrElse (IsDate(.dtReserveCol11) AndAlso .dtReserveCol11 = CDate("Jan 1, 1900")) Then
                        strSQLQueryString.Append(" , dtReserveCol11 = NULL")
                    Else
                        strSQLQueryString.Append(" , dtReserveCol11 = '")
                        strSQLQueryString.Append(ReplaceQuote(.dtReserveCol11))
                        strSQLQueryString.Append("'")
                    End If

                    'Reserver Date2
                    If .dtReserveCol12 Is Nothing OrElse CStr(.dtReserveCol12).Trim = String.Empty OrElse (IsDate(.dtReserveCol12) AndAlso .dtReserveCol12 = CDate("Jan 1, 1900")) Then
                        strSQLQueryString.Append(" , dtReserveCol12 = NULL")
                    Else
                        strSQLQueryString.Append(" , dtReserveCol12 = '")
                        strSQLQueryString.Append(ReplaceQuote(.dtReserveCol12))
                        strSQLQueryString.Append("'")
                    End If

                    strSQLQueryString.Append(" , " &
                        "StrReserveCol13 = ")
                    'ReserveNumber1
                    strSQLQueryString.Append(.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    strSQLQueryString.Append(", " &
                        "StrReserveCol14 = ")
                    'ReserveNumber2
                    strSQLQueryString.Append(.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    strSQLQueryString.Append(", " &
                        "StrReserveCol15 = '")
                    'ReserveText15
                    strSQLQueryString.Append(ReplaceQuote(.StrReserveCol15))
                    ' intUOMID is appended as a number; a row whose ID matches nothing updates
                    ' nothing. The trailing line break separates this statement from the next
                    ' row's UPDATE.
                    strSQLQueryString.Append("' " &
                        "Where intUOMID = " & .intUOMID & vbCrLf)
                End With
            Next

            ' As in Save, the queue is cleared before execution, so failed updates must be queued
            ' again.
            ArrUpdateUOM.Clear()
            xSqlDA.InsertCommand.CommandText = strSQLQueryString.ToString
            strSQLQueryString = Nothing
            Dim rSaveRow As Integer
            Try
                rSaveRow = xSqlDA.InsertCommand.ExecuteNonQuery
            Catch
                Try
                    xSqlDA.InsertCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                    xSqlDA.InsertCommand.ExecuteNonQuery()
                Catch
                End Try
                xSqlDA.Dispose()
                objDBsetting.CloseDB()
                Throw
            End Try
            ' -1 means no row count came back from the batch; a batch whose rows all matched
            ' nothing reports 0, not -1, so it still commits and returns "Saved".
            If rSaveRow = -1 Then
                xSqlDA.InsertCommand.CommandText = "ROLLBACK TRANSACTION"
                xSqlDA.InsertCommand.ExecuteNonQuery()
                xSqlDA.Dispose()
                objDBsetting.CloseDB()
                Return "Rollback"
            Else
                xSqlDA.InsertCommand.CommandText = "COMMIT TRANSACTION"
                xSqlDA.InsertCommand.ExecuteNonQuery()
                xSqlDA.Dispose()
                objDBsetting.CloseDB()
                Return "Saved"
            End If
        Else
            objDBsetting.CloseDB()
            Return "NoRow"
        End If
    End Function

    ''' <summary>
    ''' Runs one UPDATE right away and returns "Changed" or "NoChange"; it does not use the update
    ''' queue or start a transaction, and any SQL error goes to the caller without CloseDB running.
    ''' </summary>
    Function Void(ByVal UOMID As Integer) As String
        Dim xSqlDA As New SqlClient.SqlDataAdapter
        objDBsetting.OpenDB()
        xSqlDA.InsertCommand = New SqlClient.SqlCommand
        xSqlDA.InsertCommand.Connection = objDBsetting.DBConnection
        xSqlDA.InsertCommand.CommandType = CommandType.Text
        ' Adds 128 to the current intRecordStatus rather than setting it, so each call raises the
        ' value again, for example 0 becomes 128 and a second call makes it 256.
        xSqlDA.InsertCommand.CommandText = "UPDATE tbUOM SET intRecordStatus = intRecordStatus + 128 WHERE intUOMID = " & CStr(UOMID) & ""
        Dim rSaveRow As Integer = xSqlDA.InsertCommand.ExecuteNonQuery
        ' Only -1 gives "NoChange"; an ID with no matching row affects 0 rows and still returns
        ' "Changed".
        If rSaveRow <> -1 Then
            xSqlDA.Dispose()
            objDBsetting.CloseDB()
            Return "Changed"
        Else
            xSqlDA.Dispose()
            objDBsetting.CloseDB()
            Return "NoChange"
        End If
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "ID"
    End Class
End Class

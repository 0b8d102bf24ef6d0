' Reads, deletes and archives alert messages kept in three parallel sets of tables: inventory,
' shelf life and reserve. Each method builds its SQL text in a shared StringBuilder and opens the
' connection through the DBsetting it is given. It then runs one or two commands through a shared
' data adapter, and disposes the adapter and closes the connection on both the normal path and the
' exception path. Message ids reach the delete and archive statements as numbered parameters made
' by AddIdParameters, whose names must match the placeholder list each method builds itself.
' IsAlertMsgExist and AlertMsgNumber sit on top of the three readers, asking them for the current
' company's messages updated in the past week.
Imports System.Text
Public Class clsAlertMsg

    ''' <summary>
    ''' Holds the result of the latest query. Every method replaces it with a new DataSet at its
    ''' start, so a DataSet already returned to a caller is not changed by later calls on this
    ''' instance.
    ''' </summary>
    Dim dsResult As DataSet
    ''' <summary>
    ''' Every method recreates the adapter before use and disposes it before returning. The adapter,
    ''' result set and builder are fields rather than locals, so overlapping calls on one instance
    ''' would share them.
    ''' </summary>
    Dim daAlert As New SqlClient.SqlDataAdapter
    Dim sbSQL As StringBuilder
    ''' <summary>
    ''' Row numbers gathered through AddRow; none of the query, delete or archive methods read this
    ''' list.
    ''' </summary>
    Dim arrRows As New ArrayList

    Sub New()
    End Sub

    ''' <summary>
    ''' Appends without checking for repeats, so the same row number can be held more than once.
    ''' </summary>
    Public Sub AddRow(ByVal row As Integer)
        arrRows.Add(row)
    End Sub
    Public Sub ClearRow()
        arrRows.Clear()
    End Sub
    ''' <summary>
    ''' Hands back the list object itself rather than a copy, so a caller's later changes show here,
    ''' and ClearRow empties the list the caller holds.
    ''' </summary>
    Public Function GetRow() As ArrayList
        Return arrRows
    End Function

    Private Sub AddIdParameters(ByVal cmd As SqlClient.SqlCommand, ByVal arrMsgID As ArrayList)
        For i As Integer = 0 To arrMsgID.Count - 1
            cmd.Parameters.AddWithValue("@id" & CStr(i), arrMsgID.Item(i))
        Next
    End Sub


    ''' <summary>
    ''' Returns the company's inventory alert messages, newest first, as one table in a new DataSet.
    ''' The company id is written into the text as a number. A non-blank strwhereclause is appended
    ''' after AND as raw SQL, so it must be a valid condition on the view's columns. With
    ''' LimitRowToOne the text becomes "Select  Top 1  *  FROM ... order by create_date desc", which
    ''' keeps only the row with the latest create_date.
    ''' </summary>
    Public Function GetAlertMsgForItemInventory(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                        Optional ByVal strwhereclause As String = "", _
                                        Optional ByVal LimitRowToOne As Boolean = False) As DataSet
        Try
            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder

            Dim strTop As String = ""
            If LimitRowToOne Then
                strTop = " Top 1 "
            End If
            sbSQL.Append("Select " & strTop & " *  FROM VW_alert_message_Inventory ")
            sbSQL.Append("")
            sbSQL.Append(" WHERE alert_company_id = " & CStr(company_id))
            ' The Trim test means a clause made only of spaces counts as empty and adds no AND.
            If strwhereclause.Trim <> String.Empty Then sbSQL.Append(" and " & strwhereclause)

            sbSQL.Append(" order by create_date desc ")

            ' The connection is opened just before the fill and closed straight after, so the
            ' caller never receives it open.
            dbconn.OpenDB()
            daAlert.SelectCommand = New SqlClient.SqlCommand
            daAlert.SelectCommand.Connection = dbconn.DBConnection
            daAlert.SelectCommand.CommandText = sbSQL.ToString
            ' The DataTable takes the view's name, but it is the only table in the new DataSet,
            ' which is why the callers below read Tables(0).
            daAlert.Fill(dsResult, "alert_message_Inventory")
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
        End Try
        Return dsResult
    End Function

    ''' <summary>
    ''' Works like the inventory reader, step for step, but reads the shelf-life view and names the
    ''' result table after it. The same rules apply to strwhereclause, Top 1 and the error path.
    ''' </summary>
    Public Function GetAlertMsgForItemShelfLife(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                        Optional ByVal strwhereclause As String = "", _
                                        Optional ByVal LimitRowToOne As Boolean = False) As DataSet
        Try
            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder

            Dim strTop As String = ""
            If LimitRowToOne Then
                strTop = " Top 1 "
            End If
            sbSQL.Append("Select " & strTop & " *  FROM VW_alert_message_ShelfLife ")
            sbSQL.Append(" WHERE alert_company_id = " & CStr(company_id))
            If strwhereclause.Trim <> String.Empty Then sbSQL.Append(" and " & strwhereclause)

            sbSQL.Append(" order by create_date desc ")

            dbconn.OpenDB()
            daAlert.SelectCommand = New SqlClient.SqlCommand
            daAlert.SelectCommand.Connection = dbconn.DBConnection
            daAlert.SelectCommand.CommandText = sbSQL.ToString
            daAlert.Fill(dsResult, "alert_message_ShelfLife")
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Works like the inventory reader but reads the reserve view. An exception again leaves the
    ''' caller with the DataSet made at the start rather than an error.
    ''' </summary>
    Public Function GetAlertMsgForItemReserve(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                        Optional ByVal strwhereclause As String = "", _
                                        Optional ByVal LimitRowToOne As Boolean = False) As DataSet
        Try
            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder

            Dim strTop As String = ""
            If LimitRowToOne Then
                strTop = " Top 1 "
            End If
            sbSQL.Append("Select " & strTop & " *  FROM VW_alert_message_Reserve ")
            sbSQL.Append(" WHERE alert_company_id = " & CStr(company_id))
            If strwhereclause.Trim <> String.Empty Then sbSQL.Append(" and " & strwhereclause)

            sbSQL.Append(" order by create_date desc ")

            dbconn.OpenDB()
            daAlert.SelectCommand = New SqlClient.SqlCommand
            daAlert.SelectCommand.Connection = dbconn.DBConnection
            daAlert.SelectCommand.CommandText = sbSQL.ToString
            daAlert.Fill(dsResult, "alert_message_Reserve")
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
        End Try
        Return dsResult
    End Function

    ''' <summary>
    ''' Deletes the listed inventory messages by id and reports whether any row went. An empty list
    ''' leaves the Try at once, so no connection is opened and the function ends with its default
    ''' value of False.
    ''' </summary>
    Public Function DeleteAlertMessageInventory(ByRef dbconn As DBsetting, ByVal arrMsgID As ArrayList) As Boolean
        Dim intFind As Integer
        Dim strMsgID As String

        Try
            If arrMsgID.Count = 0 Then Exit Try

            strMsgID = ""
            ' Builds the placeholder list. The Trim check skips the comma only before the first
            ' name, giving "@id0,@id1" for two ids.
            For i As Integer = 0 To arrMsgID.Count - 1
                If strMsgID.Trim <> String.Empty Then strMsgID = strMsgID & ","
                strMsgID = strMsgID & "@id" & CStr(i)
            Next

            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder
            sbSQL.Append("FROM alert_message_Inventory WHERE alert_message_id IN (" & strMsgID & ")")

            dbconn.OpenDB()
            daAlert.DeleteCommand = New SqlClient.SqlCommand
            daAlert.DeleteCommand.Connection = dbconn.DBConnection
            ' The parameters are attached before the command text is set. SqlCommand binds them by
            ' name when it runs, so only the names have to match the placeholders.
            AddIdParameters(daAlert.DeleteCommand, arrMsgID)
            daAlert.DeleteCommand.CommandText = "DELETE " & sbSQL.ToString
            ' ExecuteNonQuery returns the number of rows deleted. Ids that are not in the table
            ' add nothing, so a count above zero means at least one listed id existed.
            intFind = daAlert.DeleteCommand.ExecuteNonQuery
            If intFind > 0 Then
                daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Inventory "
                daAlert.DeleteCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return True
            Else
                daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Inventory "
                daAlert.DeleteCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Deletes the listed shelf-life messages by id, using the same placeholder and parameter
    ''' scheme as the inventory delete. An empty list again returns the default False without
    ''' touching the database.
    ''' </summary>
    Public Function DeleteAlertMessageShelfLife(ByRef dbconn As DBsetting, ByVal arrMsgID As ArrayList) As Boolean
        Dim intFind As Integer
        Dim strMsgID As String

        Try
            If arrMsgID.Count = 0 Then Exit Try

            strMsgID = ""
            For i As Integer = 0 To arrMsgID.Count - 1
                If strMsgID.Trim <> String.Empty Then strMsgID = strMsgID & ","
                strMsgID = strMsgID & "@id" & CStr(i)
            Next

            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder
            sbSQL.Append("FROM alert_message_ShelfLife WHERE alert_message_id IN (" & strMsgID & ")")

            dbconn.OpenDB()
            daAlert.DeleteCommand = New SqlClient.SqlCommand
            daAlert.DeleteCommand.Connection = dbconn.DBConnection
            AddIdParameters(daAlert.DeleteCommand, arrMsgID)
            daAlert.DeleteCommand.CommandText = "DELETE " & sbSQL.ToString
            intFind = daAlert.DeleteCommand.ExecuteNonQuery
            If intFind > 0 Then
                daAlert.DeleteCommand.CommandText = "UPDATE alert_message_ShelfLife "
                daAlert.DeleteCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return True
            Else
                daAlert.DeleteCommand.CommandText = "UPDATE alert_message_ShelfLife "
                daAlert.DeleteCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
            Return True
        End Try

    End Function
    ''' <summary>
    ''' Deletes the listed reserve messages by id, following the same steps as the shelf-life
    ''' delete, including its result on an empty list and on an exception.
    ''' </summary>
    Public Function DeleteAlertMessageReserve(ByRef dbconn As DBsetting, ByVal arrMsgID As ArrayList) As Boolean
        Dim intFind As Integer
        Dim strMsgID As String

        Try
            If arrMsgID.Count = 0 Then Exit Try

            strMsgID = ""
            For i As Integer = 0 To arrMsgID.Count - 1
                If strMsgID.Trim <> String.Empty Then strMsgID = strMsgID & ","
                strMsgID = strMsgID & "@id" & CStr(i)
            Next

            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder
            sbSQL.Append("FROM alert_message_Reserve WHERE alert_message_id IN (" & strMsgID & ")")

            dbconn.OpenDB()
            daAlert.DeleteCommand = New SqlClient.SqlCommand
            daAlert.DeleteCommand.Connection = dbconn.DBConnection
            AddIdParameters(daAlert.DeleteCommand, arrMsgID)
            daAlert.DeleteCommand.CommandText = "DELETE " & sbSQL.ToString
            intFind = daAlert.DeleteCommand.ExecuteNonQuery
            If intFind > 0 Then
                daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Reserve "
                daAlert.DeleteCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return True
            Else
                daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Reserve "
                daAlert.DeleteCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
            Return True
        End Try

    End Function
    ''' <summary>
    ''' Moves the listed inventory messages into the archive table. An INSERT ... SELECT copies them
    ''' first, and then the same ids are deleted from the live table. Both statements name the same
    ''' sixteen columns in the same order, and the insert matches them by position, so a column
    ''' added to one list must be added to the other at the same place.
    ''' </summary>
    Public Function ArchiveAlertMessageInventory(ByRef dbconn As DBsetting, ByVal arrMsgID As ArrayList) As Boolean
        Dim intInsert As Integer, intFind As Integer
        Dim strMsgID As String

        Try
            ' An empty list skips both statements, and the function returns its default value of
            ' False.
            If arrMsgID.Count = 0 Then Exit Try

            strMsgID = ""
            For i As Integer = 0 To arrMsgID.Count - 1
                If strMsgID.Trim <> String.Empty Then strMsgID = strMsgID & ","
                strMsgID = strMsgID & "@id" & CStr(i)
            Next

            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder
            sbSQL.Append("insert into alert_message_archive_Inventory (alert_message_id, create_date, ")
            sbSQL.Append("       last_update, last_updated_by, alert_type, alert_priority, ")
            sbSQL.Append("       alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7) select alert_message_id, create_date, ")
            sbSQL.Append("       last_update, last_updated_by, alert_type, alert_priority, ")
            sbSQL.Append("       alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7       FROM alert_message_Inventory WHERE (alert_message_id IN (" & strMsgID & "))")

            dbconn.OpenDB()
            daAlert.InsertCommand = New SqlClient.SqlCommand
            daAlert.InsertCommand.Connection = dbconn.DBConnection
            ' The insert and the later delete are separate commands, so each gets its own set of
            ' @id parameters from AddIdParameters.
            AddIdParameters(daAlert.InsertCommand, arrMsgID)
            daAlert.InsertCommand.CommandText = sbSQL.ToString
            intInsert = daAlert.InsertCommand.ExecuteNonQuery
            ' The delete is tried only after the insert has copied at least one row. If none of
            ' the ids exist, nothing is removed and the result is False.
            If intInsert > 0 Then
                sbSQL = New StringBuilder
                sbSQL.Append("DELETE FROM alert_message_Inventory WHERE alert_message_id IN (" & strMsgID & ")")

                daAlert.DeleteCommand = New SqlClient.SqlCommand
                daAlert.DeleteCommand.Connection = dbconn.DBConnection
                AddIdParameters(daAlert.DeleteCommand, arrMsgID)
                daAlert.DeleteCommand.CommandText = sbSQL.ToString
                ' A count above zero here, after a successful copy, is what makes the archive
                ' report True.
                intFind = daAlert.DeleteCommand.ExecuteNonQuery
                If intFind > 0 Then
                    daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Inventory "
                    daAlert.DeleteCommand.ExecuteNonQuery()
                    daAlert.Dispose()

                    dbconn.CloseDB()
                    sbSQL = Nothing
                    Return True
                Else
                    daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Inventory "
                    daAlert.DeleteCommand.ExecuteNonQuery()
                    daAlert.Dispose()

                    dbconn.CloseDB()
                    sbSQL = Nothing
                    Return False
                End If
            Else
                daAlert.InsertCommand.CommandText = "UPDATE alert_message_archive_Inventory "
                daAlert.InsertCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
            Return True
        End Try

    End Function
    ''' <summary>
    ''' Archives the listed shelf-life messages with the same copy-then-delete order and the same
    ''' sixteen-column list. The archive table is named alert_message_archive_Shelflife in the
    ''' insert.
    ''' </summary>
    Public Function ArchiveAlertMessageShelfLife(ByRef dbconn As DBsetting, ByVal arrMsgID As ArrayList) As Boolean
        Dim intInsert As Integer, intFind As Integer
        Dim strMsgID As String

        Try
            ' An empty list returns the default False without opening the connection.
            If arrMsgID.Count = 0 Then Exit Try

            strMsgID = ""
            For i As Integer = 0 To arrMsgID.Count - 1
                If strMsgID.Trim <> String.Empty Then strMsgID = strMsgID & ","
                strMsgID = strMsgID & "@id" & CStr(i)
            Next

            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder
            sbSQL.Append("insert into alert_message_archive_Shelflife (alert_message_id, create_date, ")
            sbSQL.Append("       last_update, last_updated_by, alert_type, alert_priority, ")
            sbSQL.Append("       alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7) select alert_message_id, create_date, ")
            sbSQL.Append("       last_update, last_updated_by, alert_type, alert_priority, ")
            sbSQL.Append("       alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7       FROM alert_message_ShelfLife WHERE (alert_message_id IN (" & strMsgID & "))")

            dbconn.OpenDB()
            daAlert.InsertCommand = New SqlClient.SqlCommand
            daAlert.InsertCommand.Connection = dbconn.DBConnection
            AddIdParameters(daAlert.InsertCommand, arrMsgID)
            daAlert.InsertCommand.CommandText = sbSQL.ToString
            intInsert = daAlert.InsertCommand.ExecuteNonQuery
            ' As in the inventory archive, the live rows are deleted only when the copy inserted
            ' at least one row.
            If intInsert > 0 Then
                sbSQL = New StringBuilder
                sbSQL.Append("DELETE FROM alert_message_ShelfLife WHERE alert_message_id IN (" & strMsgID & ")")

                daAlert.DeleteCommand = New SqlClient.SqlCommand
                daAlert.DeleteCommand.Connection = dbconn.DBConnection
                AddIdParameters(daAlert.DeleteCommand, arrMsgID)
                daAlert.DeleteCommand.CommandText = sbSQL.ToString
                intFind = daAlert.DeleteCommand.ExecuteNonQuery
                If intFind > 0 Then
                    daAlert.DeleteCommand.CommandText = "UPDATE alert_message_ShelfLife "
                    daAlert.DeleteCommand.ExecuteNonQuery()
                    daAlert.Dispose()

                    dbconn.CloseDB()
                    sbSQL = Nothing
                    Return True
                Else
                    daAlert.DeleteCommand.CommandText = "UPDATE alert_message_ShelfLife "
                    daAlert.DeleteCommand.ExecuteNonQuery()
                    daAlert.Dispose()

                    dbconn.CloseDB()
                    sbSQL = Nothing
                    Return False
                End If
            Else
                daAlert.InsertCommand.CommandText = "UPDATE alert_message_archive_ShelfLife "
                daAlert.InsertCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
            Return True
        End Try

    End Function
    ''' <summary>
    ''' Archives the listed reserve messages by copying them into alert_message_archive_Reserve and
    ''' then deleting them from alert_message_Reserve. It uses the same ordering, column list and
    ''' return values as the other two archive methods.
    ''' </summary>
    Public Function ArchiveAlertMessageReserve(ByRef dbconn As DBsetting, ByVal arrMsgID As ArrayList) As Boolean
        Dim intInsert As Integer, intFind As Integer
        Dim strMsgID As String

        Try
            If arrMsgID.Count = 0 Then Exit Try

            strMsgID = ""
            For i As Integer = 0 To arrMsgID.Count - 1
                If strMsgID.Trim <> String.Empty Then strMsgID = strMsgID & ","
                strMsgID = strMsgID & "@id" & CStr(i)
            Next

            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            sbSQL = New StringBuilder
            sbSQL.Append("insert into alert_message_archive_Reserve (alert_message_id, create_date, ")
            sbSQL.Append("       last_update, last_updated_by, alert_type, alert_priority, ")
            sbSQL.Append("       alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7) select alert_message_id, create_date, ")
            sbSQL.Append("       last_update, last_updated_by, alert_type, alert_priority, ")
            sbSQL.Append("       alert_company_id, alert_description, alert_kind, ref1, ref2, ref3, ref4, ref5, ref6, ref7       FROM alert_message_Reserve WHERE (alert_message_id IN (" & strMsgID & "))")

            dbconn.OpenDB()
            daAlert.InsertCommand = New SqlClient.SqlCommand
            daAlert.InsertCommand.Connection = dbconn.DBConnection
            AddIdParameters(daAlert.InsertCommand, arrMsgID)
            daAlert.InsertCommand.CommandText = sbSQL.ToString
            intInsert = daAlert.InsertCommand.ExecuteNonQuery
            ' The delete runs only after a non-zero insert count, so ids that match no live row
            ' leave both tables untouched.
            If intInsert > 0 Then
                sbSQL = New StringBuilder
                sbSQL.Append("DELETE FROM alert_message_Reserve WHERE alert_message_id IN (" & strMsgID & ")")

                daAlert.DeleteCommand = New SqlClient.SqlCommand
                daAlert.DeleteCommand.Connection = dbconn.DBConnection
                AddIdParameters(daAlert.DeleteCommand, arrMsgID)
                daAlert.DeleteCommand.CommandText = sbSQL.ToString
                intFind = daAlert.DeleteCommand.ExecuteNonQuery
                If intFind > 0 Then
                    daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Reserve "
                    daAlert.DeleteCommand.ExecuteNonQuery()
                    daAlert.Dispose()

                    dbconn.CloseDB()
                    sbSQL = Nothing
                    Return True
                Else
                    daAlert.DeleteCommand.CommandText = "UPDATE alert_message_Reserve "
                    daAlert.DeleteCommand.ExecuteNonQuery()
                    daAlert.Dispose()

                    dbconn.CloseDB()
                    sbSQL = Nothing
                    Return False
                End If
            Else
                daAlert.InsertCommand.CommandText = "UPDATE alert_message_archive_Reserve "
                daAlert.InsertCommand.ExecuteNonQuery()
                daAlert.Dispose()

                dbconn.CloseDB()
                sbSQL = Nothing
                Return False
            End If
        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()

            sbSQL = Nothing
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Reads the advise_alert_message_enable flag from the configuration table. The result is False
    ''' when no row is found, and also on any exception, including CBool meeting a database null. So
    ''' only a stored value that converts to True turns the feature on.
    ''' </summary>
    Public Function IsWkstnMsgEnable(ByRef dbconn As DBsetting) As Boolean
        Try
            IsWkstnMsgEnable = False
            daAlert = New SqlClient.SqlDataAdapter
            dsResult = New DataSet

            dbconn.OpenDB()
            daAlert.SelectCommand = New SqlClient.SqlCommand
            daAlert.SelectCommand.Connection = dbconn.DBConnection
            daAlert.SelectCommand.CommandText = "SELECT boolean_value FROM configuration WHERE field_name='advise_alert_message_enable'"
            daAlert.Fill(dsResult, "advise_alert_message_enable")

            daAlert.Dispose()
            dbconn.CloseDB()

            ' Closing the connection before reading the rows works because Fill has already copied
            ' them into the DataSet.
            If dsResult.Tables(0).Rows.Count = 0 Then Return False
            Return CBool(dsResult.Tables(0).Rows(0).Item("boolean_value"))

        Catch ex As Exception
            daAlert.Dispose()
            dbconn.CloseDB()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reports whether any kind of alert message was updated in the past week for the current
    ''' company. It checks inventory, then shelf life, then reserve, and stops at the first kind
    ''' that returns a row.
    ''' </summary>
    Public Function IsAlertMsgExist() As Boolean
        IsAlertMsgExist = False

        Dim Msg_Condition As String
        Dim ds_InventoryMsg As DataSet
        Dim ds_ShelflifeMsg As DataSet
        Dim ds_ReserveMsg As DataSet
        ' The window is last_update after midnight seven days back and before midnight today, with
        ' both bounds exclusive. Messages updated today, and any stamped exactly at the earlier
        ' midnight, fall outside it.
        Msg_Condition = " Last_update > '" & Format(Now.Date.AddDays(-7), gc_strDateFormatLongYear) & "' and last_update < '" & Format(Now.Date, gc_strDateFormatLongYear) & "'"
        ds_InventoryMsg = New DataSet
        ' Only existence matters here, so each reader is asked for Top 1. The company and
        ' connection come from the properties at the end of the class.
        ds_InventoryMsg = GetAlertMsgForItemInventory(goDB, gnCurrentCompany, Msg_Condition, True)
        ' A missing or table-less result ends the whole check with False, so a failed inventory
        ' query also skips the shelf-life and reserve checks.
        If (ds_InventoryMsg Is Nothing) OrElse (ds_InventoryMsg.Tables.Count = 0) Then
            Return False
        End If
        If ds_InventoryMsg.Tables.Item(0).Rows.Count > 0 Then ' Inventory messages
            Return True
        End If
        ds_InventoryMsg = Nothing

        ds_ShelflifeMsg = New DataSet
        ds_ShelflifeMsg = GetAlertMsgForItemShelfLife(goDB, gnCurrentCompany, Msg_Condition, True)
        If (ds_ShelflifeMsg Is Nothing) OrElse (ds_ShelflifeMsg.Tables.Count = 0) Then
            Return False
        End If
        If ds_ShelflifeMsg.Tables.Item(0).Rows.Count > 0 Then 'lot shelflife messages
            Return True
        End If
        ds_ShelflifeMsg = Nothing

        ds_ReserveMsg = New DataSet
        ds_ReserveMsg = GetAlertMsgForItemReserve(goDB, gnCurrentCompany, Msg_Condition, True)
        If (ds_ReserveMsg Is Nothing) OrElse (ds_ReserveMsg.Tables.Count = 0) Then
            Return False
        End If
        If ds_ReserveMsg.Tables.Item(0).Rows.Count > 0 Then 'inventory reserve messages
            Return True
        End If
        ds_ReserveMsg = Nothing

        ' Reached only when all three kinds returned an empty table, leaving the initial False as
        ' the result.
        Exit Function
    End Function

    ''' <summary>
    ''' Returns a count for one kind of message, chosen by matching strAlert against the three
    ''' constants below; any other string falls through the Select and returns 0. Every reader is
    ''' called with LimitRowToOne set to True, so the table holds at most one row and the count
    ''' returned is 0 or 1.
    ''' </summary>
    Public Function AlertMsgNumber(ByVal strAlert As String) As Integer
        AlertMsgNumber = 0

        Dim Msg_Condition As String
        Dim ds_InventoryMsg As DataSet
        Dim ds_ShelflifeMsg As DataSet
        Dim ds_ReserveMsg As DataSet
        ' Uses the same seven-day window as IsAlertMsgExist: it excludes today and takes only rows
        ' after midnight seven days back.
        Msg_Condition = " Last_update > '" & Format(Now.Date.AddDays(-7), gc_strDateFormatLongYear) & "' and last_update < '" & Format(Now.Date, gc_strDateFormatLongYear) & "'"

        Select Case strAlert
            Case gc_str_Alert_Inventory
                ds_InventoryMsg = New DataSet
                ds_InventoryMsg = GetAlertMsgForItemInventory(goDB, gnCurrentCompany, Msg_Condition, True)
                If (ds_InventoryMsg Is Nothing) OrElse (ds_InventoryMsg.Tables.Count = 0) Then
                    Return 0
                End If
                ' An empty table falls through to the end of the Select, so the initial 0 is
                ' returned.
                If ds_InventoryMsg.Tables.Item(0).Rows.Count > 0 Then ' Inventory messages
                    AlertMsgNumber = ds_InventoryMsg.Tables.Item(0).Rows.Count
                    Exit Function
                End If
                ds_InventoryMsg = Nothing
            Case gc_str_Alert_LotShelflife
                ds_ShelflifeMsg = New DataSet
                ds_ShelflifeMsg = GetAlertMsgForItemShelfLife(goDB, gnCurrentCompany, Msg_Condition, True)
                If (ds_ShelflifeMsg Is Nothing) OrElse (ds_ShelflifeMsg.Tables.Count = 0) Then
                    Return 0
                End If
                If ds_ShelflifeMsg.Tables.Item(0).Rows.Count > 0 Then 'lot shelflife messages
                    AlertMsgNumber = ds_ShelflifeMsg.Tables.Item(0).Rows.Count
                    Exit Function
                End If
                ds_ShelflifeMsg = Nothing
            Case gc_str_Alert_InventoryReserve
                ds_ReserveMsg = New DataSet
                ds_ReserveMsg = GetAlertMsgForItemReserve(goDB, gnCurrentCompany, Msg_Condition, True)
                If (ds_ReserveMsg Is Nothing) OrElse (ds_ReserveMsg.Tables.Count = 0) Then
                    Return 0
                End If
                If ds_ReserveMsg.Tables.Item(0).Rows.Count > 0 Then 'inventory reserve messages
                    AlertMsgNumber = ds_ReserveMsg.Tables.Item(0).Rows.Count
                    Exit Function
                End If
                ds_ReserveMsg = Nothing
        End Select

    End Function

#Region "Session and constants the message counts read"
    ''' <summary>The company database the messages are kept in.</summary>
    Private ReadOnly Property goDB As DBsetting
        Get
            ' Read on every call, so each query uses whatever connection setting g_DbConnection
            ' holds at that moment.
            Return g_DbConnection
        End Get
    End Property

    ''' <summary>The company whose messages are counted.</summary>
    Private ReadOnly Property gnCurrentCompany As Integer
        Get
            ' Read on every call, so a change to g_CompanyID takes effect on the next query
            ' without creating a new instance.
            Return g_CompanyID
        End Get
    End Property

    ''' <summary>Date format of the window in the SQL text: one SQL Server reads whatever the language setting.</summary>
    Private Const gc_strDateFormatLongYear As String = "yyyy-MM-dd"

    ''' <summary>The three kinds of message, as AlertMsgNumber is asked for them (the alert service's alert_kind).</summary>
    Public Const gc_str_Alert_Inventory As String = "Inventory"
    Public Const gc_str_Alert_LotShelflife As String = "ShelfLife"
    Public Const gc_str_Alert_InventoryReserve As String = "Reserve"
#End Region

End Class

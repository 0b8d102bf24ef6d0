''' <summary>
''' Stages alert definitions and their item, parameter and e-mail rows in memory, writes them to SQL
''' Server as text batches, and reads, deletes or toggles alerts by ID. Callers queue rows with the
''' Add methods. SaveSelectedEvents turns the master queue into one multi-row insert into tbl_Alert.
''' SaveAlertSettings joins the item, parameter and e-mail inserts with an UpdateDateTime touch for
''' a single alert. Writes open a transaction with BEGIN TRAN inside the first command and end it
''' with a second COMMIT or ROLLBACK command on the same open connection, chosen by the
''' rows-affected count. Most methods share the instance's adapter, DataSet and StringBuilder
''' fields, so one instance serves one call at a time.
''' </summary>
Public Class clsAlertModule

    ''' <summary>
    ''' One alert master row queued for tbl_Alert; SaveSelectedEvents writes its fields in the
    ''' column order Activate, EventCode, EventName, CreatorUserID, CreatorDatetime, UpdateDatetime,
    ''' Status_ID, Company_ID.
    ''' </summary>
    Public Structure AlertSelEventTable
        Dim strEventCode As String
        Dim strEventName As String
        Dim strCreatorUserID As String
        Dim strCreatorDatetime As String
        Dim strUpdateDatetime As String
        Dim intCompanyID As Integer
        Dim intStatusID As Integer
        Dim bActivate As Boolean
    End Structure
    ''' <summary>
    ''' One item row for tbl_AlertItem, tied to its alert through intAlertID.
    ''' </summary>
    Public Structure AlertSelEventItemTable
        Dim intAlertID As Integer
        Dim intItemID As Integer
        Dim strItemCode As String
        Dim intCompanyID As Integer
        Dim intStatusID As Integer
    End Structure
    ''' <summary>
    ''' One numeric parameter row for tbl_AlertParameter, tied to its alert through intAlertID.
    ''' </summary>
    Public Structure AlertSelEventParameterTable
        Dim intAlertID As Integer
        Dim dblParameter1 As Double
        Dim intCompanyID As Integer
        Dim intStatusID As Integer
    End Structure
    ''' <summary>
    ''' One user e-mail link row for tbl_AlertUserEmailLink, tied to its alert through intAlertID.
    ''' </summary>
    Public Structure AlertSelEventEmailTable
        Dim intAlertID As Integer
        Dim struserid As String
        Dim stremail As String
        Dim intCompanyID As Integer
        Dim intStatusID As Integer
    End Structure

    ''' <summary>
    ''' Each read method replaces this with a new DataSet and returns it, so an earlier result held
    ''' by a caller is not refilled, but the field itself is overwritten on every read.
    ''' </summary>
    Private objData As DataSet
    ''' <summary>
    ''' Shared by most methods; each assigns a fresh adapter before use and disposes it afterwards.
    ''' </summary>
    Private objAdapter As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Scratch buffer for SQL text; every builder method replaces it, so each builder's returned
    ''' string must be taken before the next builder runs.
    ''' </summary>
    Private strSQL As System.Text.StringBuilder
    ''' <summary>
    ''' Queues filled by the Add methods and read by the save methods; nothing in this class removes
    ''' entries, so rows stay queued after a save.
    ''' </summary>
    Private arrSelEventTable As ArrayList = New ArrayList
    Private arrSelEventItemTable As ArrayList = New ArrayList
    Private arrSelEventParameterTable As ArrayList = New ArrayList
    Private arrSelEventEmailTable As ArrayList = New ArrayList

    ''' <summary>
    ''' The structure is boxed into the ArrayList as a copy, so later changes to the caller's
    ''' variable do not alter the queued row.
    ''' </summary>
    Public Sub AddSelEventMasterRow(ByVal DataRow As AlertSelEventTable)
        Me.arrSelEventTable.Add(DataRow)
    End Sub
    Public Sub AddSelEventItemRow(ByVal DataRow As AlertSelEventItemTable)
        Me.arrSelEventItemTable.Add(DataRow)
    End Sub
    Public Sub AddSelEventParameterRow(ByVal DataRow As AlertSelEventParameterTable)
        Me.arrSelEventParameterTable.Add(DataRow)
    End Sub
    Public Sub AddSelEventEmailRow(ByVal DataRow As AlertSelEventEmailTable)
        Me.arrSelEventEmailTable.Add(DataRow)
    End Sub
    ''' <summary>
    ''' Inserts every queued master row in one statement and returns True only when the insert
    ''' reports affected rows and is committed; an empty queue returns False without touching the
    ''' database.
    ''' </summary>
    Public Function SaveSelectedEvents(ByRef dbconn As DBsetting, ByVal company_id As Integer) As Boolean
        Try
            Dim intResult As Integer = 0
            Dim datRow As AlertSelEventTable
            Dim i As Integer
            If Me.arrSelEventTable.Count = 0 Then
                SaveSelectedEvents = False
                Exit Function
            Else
                Me.strSQL = New System.Text.StringBuilder

                objAdapter = New SqlClient.SqlDataAdapter

                For i = 0 To Me.arrSelEventTable.Count - 1
                    datRow = CType(arrSelEventTable(i), AlertSelEventTable)
                    ' Tuples are joined with commas into one VALUES list, so N queued rows become
                    ' a single INSERT with N tuples.
                    If i > 0 Then Me.strSQL.Append(",")
                    Me.strSQL.Append("('")
                    ' Boolean.ToString gives "True" or "False", so the flag becomes the quoted
                    ' text '1' or '0'.
                    If datRow.bActivate.ToString.ToUpper = "TRUE" Then Me.strSQL.Append("1") Else Me.strSQL.Append("0")
                    Me.strSQL.Append("',")
                    ' An empty string is written as SQL NULL, while a string field left as Nothing
                    ' makes ToString throw, which the Catch turns into a False result.
                    If datRow.strEventCode.ToString <> String.Empty Then
                        Me.strSQL.Append("'")
                        ' Single quotes are doubled so text such as O'Brien becomes 'O''Brien'
                        ' inside the SQL literal.
                        Me.strSQL.Append(Replace(datRow.strEventCode, "'", "''"))
                        Me.strSQL.Append("'")
                    Else
                        Me.strSQL.Append("NULL ")
                    End If
                    Me.strSQL.Append(",")
                    If datRow.strEventName.ToString <> String.Empty Then
                        Me.strSQL.Append("'")
                        Me.strSQL.Append(Replace(datRow.strEventName, "'", "''"))
                        Me.strSQL.Append("'")
                    Else
                        Me.strSQL.Append("NULL ")
                    End If
                    Me.strSQL.Append(",")
                    If datRow.strCreatorUserID.ToString <> String.Empty Then
                        Me.strSQL.Append("'")
                        Me.strSQL.Append(Replace(datRow.strCreatorUserID.ToString, "'", "''"))
                        Me.strSQL.Append("'")
                    Else
                        Me.strSQL.Append("NULL ")
                    End If

                    Me.strSQL.Append(",'")
                    If datRow.strCreatorDatetime.ToString <> String.Empty Then
                        Me.strSQL.Append(Replace(datRow.strCreatorDatetime, "'", "''"))
                    Else
                        Me.strSQL.Append("1900-01-01' ")
                    End If
                    Me.strSQL.Append(",'")
                    If datRow.strUpdateDatetime.ToString <> String.Empty Then
                        Me.strSQL.Append(Replace(datRow.strUpdateDatetime, "'", "''"))
                    Else
                        Me.strSQL.Append("1900-01-01' ")
                    End If
                    Me.strSQL.Append(",'")
                    If datRow.intStatusID.ToString <> String.Empty Then
                        Me.strSQL.Append(datRow.intStatusID & "'")
                    Else
                        Me.strSQL.Append("1' ")
                    End If
                    Me.strSQL.Append(",'")
                    If datRow.intCompanyID.ToString <> String.Empty Then
                        Me.strSQL.Append(datRow.intCompanyID)
                    Else
                        Me.strSQL.Append("2' ")
                    End If
                    Me.strSQL.Append("')")
                Next
                ' The transaction opened by BEGIN TRAN in this command is ended by a separate
                ' COMMIT or ROLLBACK command, so the connection must stay open between the two;
                ' CloseDB runs only afterwards.
                dbconn.OpenDB()
                Me.objAdapter.InsertCommand = New SqlClient.SqlCommand()
                Me.objAdapter.InsertCommand.Connection = dbconn.DBConnection
                Me.objAdapter.InsertCommand.CommandType = CommandType.Text
                Me.objAdapter.InsertCommand.CommandText = "BEGIN TRAN INSERT INTO tbl_Alert (Activate,EventCode,EventName,CreatorUserID,CreatorDatetime,UpdateDatetime,Status_ID,Company_ID) VALUES " & Me.strSQL.ToString
                intResult = Me.objAdapter.InsertCommand.ExecuteNonQuery()
                ' A positive rows-affected count commits and returns True; zero rolls back and
                ' returns False.
                If intResult > 0 Then
                    Me.objAdapter.InsertCommand.CommandText = "COMMIT TRAN"
                    Me.objAdapter.InsertCommand.ExecuteNonQuery()
                    Me.objAdapter.Dispose()
                    dbconn.CloseDB()
                    Me.strSQL = Nothing
                    SaveSelectedEvents = True
                Else
                    Me.objAdapter.InsertCommand.CommandText = "ROLLBACK TRAN"
                    Me.objAdapter.InsertCommand.ExecuteNonQuery()

                    Me.objAdapter.Dispose()
                    dbconn.CloseDB()
                    Me.strSQL = Nothing
                    SaveSelectedEvents = False
                End If
            End If
        Catch ex As Exception
            ' Any exception disposes the adapter, closes the connection and returns False.
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            Me.strSQL = Nothing
            SaveSelectedEvents = False
        End Try
    End Function

    ''' <summary>
    ''' Saves one alert's settings as a single batch inside one transaction: item inserts, parameter
    ''' inserts, e-mail link inserts, then an UpdateDateTime refresh for alert_id.
    ''' </summary>
    Public Function SaveAlertSettings(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As Boolean
        Dim i As Integer
        Dim strSQLStatement As System.Text.StringBuilder
        SaveAlertSettings = False
        Me.objAdapter = New SqlClient.SqlDataAdapter
        Try
            strSQLStatement = New System.Text.StringBuilder
            ' Each builder resets the shared strSQL, so its result is appended here before the
            ' next builder runs; an empty queue contributes an empty string.
            strSQLStatement.Append(Me.BuidString_UpdAlert(dbconn, company_id, alert_id))
            strSQLStatement.Append(Me.BuidString_UpdAlertParameterTable(dbconn, company_id, alert_id))
            strSQLStatement.Append(Me.BuidString_UpdAlertEmailTable(dbconn, company_id, alert_id))
            strSQLStatement.Append(Me.BuildString_UpdateAlertDateTime(alert_id))
            If strSQLStatement.ToString = String.Empty Then
                SaveAlertSettings = False
                Exit Function
            End If
            dbconn.OpenDB()
            Me.objAdapter.InsertCommand = New SqlClient.SqlCommand
            Me.objAdapter.InsertCommand.Connection = dbconn.DBConnection
            Me.objAdapter.InsertCommand.CommandType = CommandType.Text
            Me.objAdapter.InsertCommand.CommandText = "BEGIN TRAN " & strSQLStatement.ToString
            ' The rows-affected count for the whole batch decides the outcome: a positive count
            ' commits and returns True, otherwise the batch is rolled back and False returned.
            i = Me.objAdapter.InsertCommand.ExecuteNonQuery
            If i > 0 Then
                Me.objAdapter.InsertCommand.CommandText = "COMMIT TRAN"
                Me.objAdapter.InsertCommand.ExecuteNonQuery()
                Me.objAdapter.Dispose()
                dbconn.CloseDB()
                strSQLStatement = Nothing
            Else
                Me.objAdapter.InsertCommand.CommandText = "ROLLBACK TRAN"
                Me.objAdapter.InsertCommand.ExecuteNonQuery()
                Me.objAdapter.Dispose()
                dbconn.CloseDB()
                strSQLStatement = Nothing
                SaveAlertSettings = False
                Exit Function
            End If
            SaveAlertSettings = True
        Catch ex As Exception
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            strSQLStatement = Nothing
            SaveAlertSettings = False
        End Try
    End Function
    ''' <summary>
    ''' Builds one multi-row INSERT into tbl_AlertItem from every queued item row, with
    ''' quote-doubled item codes and empty codes written as NULL.
    ''' </summary>
    Private Function BuidString_UpdAlert(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As String
        Dim i As Integer
        Dim datRow As AlertSelEventItemTable
        Try
            Me.strSQL = New System.Text.StringBuilder
            ' Each queued row carries its own Alert_ID; no rows gives no statement.
            If Me.arrSelEventItemTable.Count = 0 Then Return String.Empty
            Me.strSQL.Append("INSERT INTO tbl_AlertItem (Alert_ID,Item_ID,ItemCode,Status_ID,Company_ID) VALUES ")
            For i = 0 To Me.arrSelEventItemTable.Count - 1
                datRow = CType(arrSelEventItemTable(i), AlertSelEventItemTable)
                Me.strSQL.Append("(")
                If datRow.intAlertID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intAlertID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.intItemID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intItemID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.strItemCode.ToString <> String.Empty Then
                    Me.strSQL.Append("'")
                    Me.strSQL.Append(Replace(datRow.strItemCode, "'", "''"))
                    Me.strSQL.Append("'")
                Else
                    Me.strSQL.Append("NULL ")
                End If
                Me.strSQL.Append(",")
                If datRow.intStatusID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intStatusID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.intCompanyID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intCompanyID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append("),")
            Next
            ' Drops the comma left by the last tuple before the semicolon, so two rows ending
            ' ...(1,10,'A1',1,5),(1,11,'B2',1,5), become ...(1,10,'A1',1,5),(1,11,'B2',1,5);
            Me.strSQL.Length -= 1
            Me.strSQL.Append(";")
        Catch ex As Exception
        End Try


        ' The Catch is empty, so after an exception the partial text built so far in strSQL is
        ' returned.
        BuidString_UpdAlert = Me.strSQL.ToString

    End Function
    ''' <summary>
    ''' Same pattern as the item builder, for tbl_AlertParameter: one tuple per queued parameter
    ''' row, with the trailing comma replaced by a semicolon and an empty queue giving an empty
    ''' string.
    ''' </summary>
    Public Function BuidString_UpdAlertParameterTable(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As String
        Dim i As Integer
        Dim datRow As AlertSelEventParameterTable
        Try
            Me.strSQL = New System.Text.StringBuilder
            If Me.arrSelEventParameterTable.Count = 0 Then Return String.Empty
            Me.strSQL.Append("INSERT INTO tbl_AlertParameter (Alert_ID,Parameter1,Status_ID,Company_ID) VALUES ")
            For i = 0 To Me.arrSelEventParameterTable.Count - 1
                datRow = CType(arrSelEventParameterTable(i), AlertSelEventParameterTable)
                Me.strSQL.Append("(")
                If datRow.intAlertID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intAlertID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.dblParameter1.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.dblParameter1)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")

                If datRow.intStatusID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intStatusID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.intCompanyID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intCompanyID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append("),")
            Next
            Me.strSQL.Length -= 1
            Me.strSQL.Append(";")
        Catch ex As Exception
        End Try

        Return Me.strSQL.ToString

    End Function
    ''' <summary>
    ''' Same pattern for tbl_AlertUserEmailLink, with user ID and e-mail as quote-doubled literals
    ''' and empty strings written as NULL.
    ''' </summary>
    Public Function BuidString_UpdAlertEmailTable(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As String
        Dim i As Integer
        Dim datRow As AlertSelEventEmailTable
        Try
            Me.strSQL = New System.Text.StringBuilder
            If Me.arrSelEventEmailTable.Count = 0 Then Return String.Empty
            Me.strSQL.Append("INSERT INTO tbl_AlertUserEmailLink (Alert_ID,userid,email,Status_ID,Company_ID) VALUES ")
            For i = 0 To Me.arrSelEventEmailTable.Count - 1
                datRow = CType(arrSelEventEmailTable(i), AlertSelEventEmailTable)
                Me.strSQL.Append("(")
                If datRow.intAlertID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intAlertID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.struserid.ToString <> String.Empty Then
                    Me.strSQL.Append("'")
                    Me.strSQL.Append(Replace(datRow.struserid, "'", "''"))
                    Me.strSQL.Append("'")
                Else
                    Me.strSQL.Append("NULL ")
                End If
                Me.strSQL.Append(",")
                If datRow.stremail.ToString <> String.Empty Then
                    Me.strSQL.Append("'")
                    Me.strSQL.Append(Replace(datRow.stremail, "'", "''"))
                    Me.strSQL.Append("'")
                Else
                    Me.strSQL.Append("NULL ")
                End If

                Me.strSQL.Append(",")
                If datRow.intStatusID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intStatusID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append(",")
                If datRow.intCompanyID.ToString <> String.Empty Then
                    Me.strSQL.Append(datRow.intCompanyID)
                Else
                    Me.strSQL.Append("-1 ")
                End If
                Me.strSQL.Append("),")
            Next
            Me.strSQL.Length -= 1
            Me.strSQL.Append(";")
        Catch ex As Exception
        End Try

        Return Me.strSQL.ToString

    End Function
    ''' <summary>
    ''' Returns one UPDATE that stamps the alert with the server clock; for alert_id 12 the text is
    ''' "UPDATE tbl_Alert SET UpdateDateTime = GETDATE() WHERE Alert_ID = 12;".
    ''' </summary>
    Public Function BuildString_UpdateAlertDateTime(ByVal alert_id As Integer) As String
        BuildString_UpdateAlertDateTime = "UPDATE tbl_Alert SET UpdateDateTime = GETDATE() WHERE Alert_ID = " & CStr(alert_id) & ";"
    End Function
    ''' <summary>
    ''' Reads alert definitions into a DataSet table named "Alert", ordered by event code and
    ''' filtered by the Status_ID and Company_ID values in the query text.
    ''' </summary>
    Public Function GetAlertDefinedEvents(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet
        Try
            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.strSQL = New System.Text.StringBuilder
            Me.strSQL.Append("SELECT * FROM tbl_Alert WHERE Status_ID = '1' AND Company_ID = '2' ORDER BY EventCode ASC")
            dbconn.OpenDB()
            Me.objAdapter.SelectCommand = New SqlClient.SqlCommand
            Me.objAdapter.SelectCommand.Connection = dbconn.DBConnection
            Me.objAdapter.SelectCommand.CommandText = Me.strSQL.ToString
            ' The connection is already open, so Fill leaves it open and CloseDB below closes it.
            Me.objAdapter.Fill(Me.objData, "Alert")
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            Me.strSQL = Nothing
        Catch ex As Exception
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            Me.strSQL = Nothing
        End Try
        ' On failure the DataSet created above is still returned, empty or partly filled, rather
        ' than Nothing.
        Return Me.objData
    End Function
    ''' <summary>
    ''' Returns active tbl_Alert rows for company_id in a table named "tbl_Alert", ordered by event
    ''' code.
    ''' </summary>
    Public Function GetAlertSelectedEvents(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet
        Try
            ' OpenDB runs before objData is replaced, so if it fails the method returns whatever
            ' DataSet an earlier call on this instance left, or Nothing on a fresh instance.
            dbconn.OpenDB()
            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.objAdapter.SelectCommand = New SqlClient.SqlCommand
            Me.objAdapter.SelectCommand.Connection = dbconn.DBConnection
            Me.objAdapter.SelectCommand.CommandText = "SELECT * FROM tbl_Alert WHERE Status_ID = 1 AND Company_ID = " & CStr(company_id) & _
                                                      " ORDER BY EventCode ASC"
            Me.objAdapter.Fill(Me.objData, "tbl_Alert")
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            Me.objAdapter.Dispose()

        End Try
        Return Me.objData
    End Function
    ''' <summary>
    ''' Lists the company's active users who have a non-null, non-empty alert e-mail address, with
    ''' columns renamed UserID and Email, in a table named "User".
    ''' </summary>
    Public Function GetAlertUserEmailAddress(ByRef dbconn As DBsetting, ByVal company_id As Integer) As DataSet
        Try

            dbconn.OpenDB()
            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.objAdapter.SelectCommand = New SqlClient.SqlCommand
            Me.objAdapter.SelectCommand.Connection = dbconn.DBConnection
            Me.objAdapter.SelectCommand.CommandText = "SELECT UserCode AS UserID,AlertEmailAddress AS Email FROM tbl_User" & _
                                                      " WHERE Status_ID = '1' AND Company_ID = " & CStr(company_id) & _
                                                      "  And AlertEmailAddress is NOT NULL AND AlertEmailAddress <> '' ORDER BY UserCode ASC"
            Me.objAdapter.Fill(Me.objData, "User")
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
        End Try
        Return Me.objData
    End Function
    ''' <summary>
    ''' Deletes the given alerts and their item, parameter, e-mail link and schedule rows in one
    ''' transaction; returns True only when both steps report affected rows. An empty list or any
    ''' exception ends with the default False.
    ''' </summary>
    Public Function DeleteAlertSelectedEvents(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal arrAlertID As ArrayList) As Boolean
        Dim intResult As Integer = 0
        Dim s_strAlertID As String
        Dim i As Integer

        Try
            If arrAlertID.Count = 0 Then
                Exit Function
            Else
                s_strAlertID = ""
                ' Builds the IN list. Each entry goes through CInt, so an ArrayList holding 3 and
                ' 7 gives "3,7"; a value CInt cannot convert throws, and the Catch returns False.
                For i = 0 To arrAlertID.Count - 1
                    If s_strAlertID.Trim <> String.Empty Then
                        s_strAlertID = s_strAlertID & ","
                    End If
                    s_strAlertID = s_strAlertID & CStr(CInt(arrAlertID(i)))
                Next
            End If

            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.strSQL = New System.Text.StringBuilder
            Me.strSQL.Append("DELETE FROM tbl_Alert" & _
                             " WHERE Alert_ID IN (" & s_strAlertID & ");")
            dbconn.OpenDB()
            Me.objAdapter.InsertCommand = New SqlClient.SqlCommand()
            Me.objAdapter.InsertCommand.Connection = dbconn.DBConnection
            Me.objAdapter.InsertCommand.CommandText = "BEGIN TRAN " & Me.strSQL.ToString
            intResult = Me.objAdapter.InsertCommand.ExecuteNonQuery()
            ' At least one tbl_Alert row must have been removed before the child tables are
            ' cleared; otherwise the transaction is rolled back.
            If intResult > 0 Then


                ' The child deletes are also limited to company_id, while the tbl_Alert delete
                ' above matches on Alert_ID alone.
                Me.strSQL = New System.Text.StringBuilder
                Me.strSQL.Append("DELETE FROM tbl_AlertItem" & _
                                 " WHERE Alert_ID IN (" & s_strAlertID & ") AND Company_ID = " & CStr(company_id) & ";")
                Me.strSQL.Append("DELETE FROM tbl_AlertParameter" & _
                                 " WHERE Alert_ID IN (" & s_strAlertID & ") AND Company_ID = " & CStr(company_id) & ";")
                Me.strSQL.Append("DELETE FROM tbl_AlertUserEmailLink" & _
                                 " WHERE Alert_ID IN (" & s_strAlertID & ") AND Company_ID = " & CStr(company_id) & ";")
                Me.strSQL.Append("DELETE FROM tbl_AlertSchedule" & _
                                  " WHERE Alert_ID IN (" & s_strAlertID & ") AND Company_ID = " & CStr(company_id) & ";")

                Me.objAdapter.DeleteCommand = New SqlClient.SqlCommand
                ' DeleteCommand uses the same open connection, so it runs inside the transaction
                ' that the first command's BEGIN TRAN opened.
                Me.objAdapter.DeleteCommand.Connection = dbconn.DBConnection
                Me.objAdapter.DeleteCommand.CommandText = Me.strSQL.ToString

                ' The four child deletes report one combined count. If none of them removed a row,
                ' the whole transaction is rolled back, including the tbl_Alert delete, so alerts
                ' with no child rows stay in place and False is returned.
                intResult = Me.objAdapter.DeleteCommand.ExecuteNonQuery()
                If intResult > 0 Then
                    '''''commit transaction 
                    Me.objAdapter.DeleteCommand.CommandText = "COMMIT TRAN"
                    Me.objAdapter.DeleteCommand.ExecuteNonQuery()

                    Me.objAdapter.Dispose()
                    dbconn.CloseDB()
                    Me.strSQL = Nothing
                    DeleteAlertSelectedEvents = True
                Else
                    Me.objAdapter.DeleteCommand.CommandText = "ROLLBACK TRAN"
                    Me.objAdapter.DeleteCommand.ExecuteNonQuery()
                    Me.objAdapter.Dispose()
                    dbconn.CloseDB()
                    Me.strSQL = Nothing
                    DeleteAlertSelectedEvents = False
                End If
            Else
                Me.objAdapter.InsertCommand.CommandText = "ROLLBACK TRAN"
                Me.objAdapter.InsertCommand.ExecuteNonQuery()
                Me.objAdapter.Dispose()
                dbconn.CloseDB()
                DeleteAlertSelectedEvents = False

            End If
            Exit Function

        Catch ex As Exception
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            Me.strSQL = Nothing
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Sets Activate to '1' or '0' and stamps UpdateDateTime for one alert; returns True only when
    ''' the update touches a row and is committed.
    ''' </summary>
    Public Function UpdateAlertActivateStatusAndDateTime(ByRef dbconn As DBsetting, ByVal alert_id As Integer, ByVal activate_status As Boolean) As Boolean
        Dim intResult As Integer = 0
        Dim i_Activate As Integer = 1
        Try
            ' Boolean.ToString yields "True" or "False", so a False flag sets i_Activate to 0 and
            ' True leaves it at 1.
            If activate_status.ToString.ToUpper <> "TRUE" Then
                i_Activate = 0
            End If
            dbconn.OpenDB()
            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objAdapter.UpdateCommand = New SqlClient.SqlCommand()
            Me.objAdapter.UpdateCommand.Connection = dbconn.DBConnection
            Me.objAdapter.UpdateCommand.CommandText = "BEGIN TRAN UPDATE tbl_Alert  SET  Activate = '" & CStr(i_Activate) & "' " & _
                                                     ", UpdateDateTime = GETDATE() WHERE Alert_ID = " & alert_id & ";"
            intResult = Me.objAdapter.UpdateCommand.ExecuteNonQuery()
            If intResult > 0 Then
                Me.objAdapter.UpdateCommand.CommandText = "COMMIT TRAN"
                Me.objAdapter.UpdateCommand.ExecuteNonQuery()

                Me.objAdapter.Dispose()
                dbconn.CloseDB()
            Else
                Me.objAdapter.UpdateCommand.CommandText = "ROLLBACK TRAN"
                Me.objAdapter.UpdateCommand.ExecuteNonQuery()
                Me.objAdapter.Dispose()
                dbconn.CloseDB()
                UpdateAlertActivateStatusAndDateTime = False
                Exit Function
            End If
        Catch ex As Exception
            ' An exception exits with the default False, skipping the True at the end.
            dbconn.CloseDB()
            Me.objAdapter.Dispose()
            Exit Function
        End Try
        ' Reached only after a commit, since the rollback branch and the Catch both leave early.
        UpdateAlertActivateStatusAndDateTime = True
    End Function
    ''' <summary>
    ''' Returns True only when the company has no active tbl_Alert row with this event code; an
    ''' existing row or any error gives False.
    ''' </summary>
    Public Function IsEventAllowMultiple(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal Event_Code As String) As Boolean
        IsEventAllowMultiple = False
        Try

            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.strSQL = New System.Text.StringBuilder
            Me.strSQL.Append("Select * FROM tbl_Alert WHERE EventCode = '" & Replace(Event_Code, "'", "''") & "'" & _
                             " AND Status_ID = '1' " & _
                             " AND Company_ID = " & CStr(company_id) & ";")
            dbconn.OpenDB()
            Me.objAdapter.SelectCommand = New SqlClient.SqlCommand
            Me.objAdapter.SelectCommand.Connection = dbconn.DBConnection
            Me.objAdapter.SelectCommand.CommandText = Me.strSQL.ToString
            Me.objAdapter.Fill(Me.objData, "Alert")
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            Me.strSQL = Nothing
            ' Tables(0) is the "Alert" table just filled; one or more matching rows means the
            ' event code is already defined.
            If Me.objData.Tables(0).Rows.Count > 0 Then
                IsEventAllowMultiple = False
                Exit Function
            Else
                IsEventAllowMultiple = True
            End If

        Catch ex As Exception
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
            Me.strSQL = Nothing
            Me.objData = Nothing
            IsEventAllowMultiple = False
        End Try
    End Function
    ''' <summary>
    ''' Returns the active e-mail links for one alert, sorted by user ID, in a table named
    ''' "UserEmailAddress"; the same OpenDB-before-reset order means a failed open returns the
    ''' previous DataSet.
    ''' </summary>
    Public Function GetAlertUserEmailAddressbyAlertID(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As DataSet
        Try
            dbconn.OpenDB()
            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.objAdapter.SelectCommand = New SqlClient.SqlCommand
            Me.objAdapter.SelectCommand.Connection = dbconn.DBConnection
            Me.objAdapter.SelectCommand.CommandText = "SELECT * FROM tbl_AlertUserEmailLink" & _
                                                      " WHERE Alert_ID = '" & CStr(alert_id) & "'" & _
                                                      " AND Status_ID = '1'" & _
                                                      "  ORDER BY userid ASC"
            Me.objAdapter.Fill(Me.objData, "UserEmailAddress")
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
        End Try
        Return Me.objData
    End Function
    ''' <summary>
    ''' Uses its own local adapter and DataSet instead of the shared fields, so it always returns a
    ''' new DataSet, empty if the query fails.
    ''' </summary>
    Public Function GetAlertSelectedItembyAlertID(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As DataSet
        Dim ds_List As New DataSet
        Dim da_list As New SqlClient.SqlDataAdapter
        Dim sql_clause As New System.Text.StringBuilder
        Dim sql_subclause As New System.Text.StringBuilder

        Try
            sql_clause.Append("SELECT tbl_AlertItem.Item_ID,tbl_AlertItem.ItemCode AS ITEM_CODE,tbl_Item.ENAME,tbl_Item.CNAME,tbl_Item.BARCODE FROM tbl_AlertItem")
            ' The inner join keeps only alert items whose Item_ID matches a tbl_Item LOGICAL_ID,
            ' and adds each item's names and barcode.
            sql_clause.Append(" INNER JOIN tbl_Item ON tbl_AlertItem.Item_ID = tbl_Item.LOGICAL_ID ")
            sql_clause.Append(" WHERE tbl_AlertItem.Alert_ID = " & CStr(alert_id) & " AND tbl_AlertItem.Company_ID = " & CStr(company_id))
            sql_clause.Append(" ORDER BY Item_ID ASC")

            dbconn.OpenDB()
            da_list.SelectCommand = New SqlClient.SqlCommand
            da_list.SelectCommand.Connection = dbconn.DBConnection
            da_list.SelectCommand.CommandType = CommandType.Text
            da_list.SelectCommand.CommandText = sql_clause.ToString
            da_list.Fill(ds_List, "AlertItem")
            da_list.Dispose()
            dbconn.CloseDB()
            sql_clause = Nothing
        Catch ex As Exception
            da_list.Dispose()
            dbconn.CloseDB()
            sql_clause = Nothing
        End Try
        GetAlertSelectedItembyAlertID = ds_List
    End Function
    ''' <summary>
    ''' Returns active parameter rows for one alert in a table named "AlertParameter"; OpenDB runs
    ''' before objData is replaced, so a failed open returns the previous DataSet.
    ''' </summary>
    Public Function GetAlertParameterbyAlertID(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal alert_id As Integer) As DataSet

        Try
            dbconn.OpenDB()
            Me.objAdapter = New SqlClient.SqlDataAdapter
            Me.objData = New DataSet
            Me.objAdapter.SelectCommand = New SqlClient.SqlCommand
            Me.objAdapter.SelectCommand.Connection = dbconn.DBConnection
            Me.objAdapter.SelectCommand.CommandText = "SELECT * FROM tbl_AlertParameter" & _
                                                      " WHERE Alert_ID = '" & CStr(alert_id) & "'" & _
                                                      " AND Status_ID = '1'" & _
                                                      " ORDER BY Alert_ID ASC"
            Me.objAdapter.Fill(Me.objData, "AlertParameter")
            Me.objAdapter.Dispose()
            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
            Me.objAdapter.Dispose()
        End Try
        Return Me.objData
    End Function


End Class

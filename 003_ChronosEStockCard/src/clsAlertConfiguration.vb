' Stores and loads one company's stock alert settings (mail and workstation sending, scan time,
' SMTP server and port, sender details and login) in tbleStockAlertOption. A caller queues a
' filled AlertConfigurationTable with AddMasterRow and then calls Save. Save replaces the
' company's row by a delete and an insert inside one server-side transaction.
' Get_Alert_Configuration_Info reads the row back as a DataSet table named "Alert". Both methods
' open and close the connection of the DBsetting they are given, and they keep their adapter,
' builder and dataset in shared fields.
Imports System.Data.SqlClient
Imports System.Text

Public Class clsAlertConfiguration

    ''' <summary>
    ''' Replaced on each load and returned to the caller; if the load fails before a new one is
    ''' made, the previous call's DataSet (or Nothing on the first call) is returned.
    ''' </summary>
    Dim dstRetrieval As DataSet
    Dim dtaInquiry As SqlDataAdapter
    Dim sbCommand As StringBuilder
    ''' <summary>
    ''' Queue of rows for Save, which reads only its first entry.
    ''' </summary>
    Dim ArrayList As ArrayList
    ''' <summary>
    ''' One settings row. Every String field must be set (an empty string is allowed) because Save
    ''' calls ToString on each; a Nothing field throws, and Save turns that into a False result.
    ''' </summary>
    Public Structure AlertConfigurationTable
        Dim bEnableMailSend As Boolean
        Dim bEnableWkstnSend As Boolean
        Dim dtmScanTime As DateTime
        Dim strUserID As String
        Dim strPassword As String
        Dim strEmailAddress As String
        Dim strEmailSubject As String
        Dim strDisplayName As String
        Dim strSMTPServer As String
        Dim intCompanyID As Integer
        Dim strPortNo As String
    End Structure

    Public sub New()
       MyBase.New()
        ArrayList = New ArrayList()
    End Sub

    Public Sub AddMasterRow(ByVal DataRow As AlertConfigurationTable)
        ArrayList.Add(DataRow)
    End Sub


    ''' <summary>
    ''' Get value from database and assign to dataset.
    ''' </summary>
    Public Function Get_Alert_Configuration_Info(ByRef dbconn As DBsetting, ByVal company_id as integer) As DataSet
        ' Any failure closes the connection and is not reported; the caller gets only an empty or
        ' stale DataSet.
        Try
            dbconn.OpenDB()

            dtaInquiry = New SqlDataAdapter
            dstRetrieval = New DataSet

            sbCommand = New System.Text.StringBuilder()

            ' The company id is an Integer, so it enters the text as plain digits, e.g. 5 gives
            ' "WHERE intCompanyId = 5".
            sbCommand.Append("SELECT * FROM tbleStockAlertOption WHERE intCompanyId = " & company_id &"")

            dtaInquiry.SelectCommand = New SqlCommand
            dtaInquiry.SelectCommand.Connection = dbconn.DBConnection
            dtaInquiry.SelectCommand.CommandText = sbCommand.ToString
            ' With no row for the company, the "Alert" table is created but empty.
            dtaInquiry.Fill(dstRetrieval, "Alert")
            dtaInquiry.Dispose()

            dbconn.CloseDB()
        Catch ex As Exception
            dbconn.CloseDB()
        End Try
        Return dstRetrieval
    End Function


    Public Function Save(ByRef dbconn As DBsetting, ByVal company_id as integer) As Boolean
        Dim retval As Integer
        Dim alertRow As AlertConfigurationTable
        Try
            ' Returns False when nothing was queued, since the If body is then skipped.
            Save = False
            If Not ArrayList.Count = 0 Then

                dtaInquiry = New SqlDataAdapter

                sbCommand = New System.Text.StringBuilder
                ' Only index 0 is written, so every Save on this instance writes the same first
                ' row.
                alertRow = DirectCast(ArrayList(0), AlertConfigurationTable)

                With alertRow
                    ' The delete uses the company_id argument while the insert uses the row's own
                    ' intCompanyID; if they differ, one company's row is removed and another's
                    ' added.
                    sbCommand.Append("DELETE FROM tbleStockAlertOption WHERE intCompanyId = " & company_id & "; ")
                    sbCommand.Append("INSERT INTO tbleStockAlertOption " & _
                                     "(bEnableMailSend , bEnableWkstnSend , dtmScanTime , strSMTPServer , strPortNo , " & _
                                     "strEmailSubject , strDisplayName , strEmailAddress , strUserID , strPassword , intCompanyId) " & _
                                     "Values(")

                    ' Boolean.ToString gives "True" or "False", so this writes '1' or '0' as text
                    ' that the server converts to a bit.
                    If .bEnableMailSend.ToString.ToUpper = "TRUE" Then
                        sbCommand.Append("'1'")
                    Else
                        sbCommand.Append("'0'")
                    End If
                    sbCommand.Append(" , ")

                    If .bEnableWkstnSend.ToString.ToUpper = "TRUE" Then
                        sbCommand.Append("'1'")
                    Else
                        sbCommand.Append("'0'")
                    End If
                    sbCommand.Append(" , ")

                    ' A DateTime always prints some text, so the time of day is written; an unset
                    ' field (midnight of year 1) is stored as '00:00:00'.
                    If Not .dtmScanTime.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Format(.dtmScanTime, DateTimeFormat))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    ' Doubling each apostrophe keeps the value one SQL literal, e.g.
                    ' mail.o'neil.com becomes 'mail.o''neil.com'; an empty string is stored as
                    ' Null.
                    If Not .strSMTPServer.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Replace(.strSMTPServer, "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    If Not .strPortNo.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Replace(.strPortNo, "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    If Not .strEmailSubject.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Replace(.strEmailSubject, "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    If Not .strDisplayName.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Replace(.strDisplayName, "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    If Not .strEmailAddress.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Replace(.strEmailAddress, "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    If Not .strUserID.ToString = String.Empty Then
                        sbCommand.Append("'")
                        sbCommand.Append(Replace(.strUserID.ToString, "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    If Not .strPassword.ToString = String.Empty Then
                        sbCommand.Append("'")
                        ' The password is encoded first and only then has its apostrophes doubled,
                        ' so the stored text is exactly what EncryptString returned.
                        sbCommand.Append(Replace(EncryptString(.strPassword.ToString), "'", "''"))
                        sbCommand.Append("'")
                    Else
                        sbCommand.Append("Null")
                    End If
                    sbCommand.Append(" , ")

                    ' An Integer always prints digits, so the row's company id is written
                    ' unquoted, e.g. 0 for an unset field.
                    If Not .intCompanyID.ToString = String.Empty Then
                        sbCommand.Append(.intCompanyID)
                    Else
                        sbCommand.Append("Null")
                    End If

                    sbCommand.Append(") ; ")

                End With


                dbconn.OpenDB()
                dtaInquiry.InsertCommand = New SqlCommand
                dtaInquiry.InsertCommand.Connection = dbconn.DBConnection
                dtaInquiry.InsertCommand.CommandType = CommandType.Text
                ' The transaction begun here stays open on this connection after the call returns;
                ' the COMMIT or ROLLBACK below must be sent through the same open connection
                ' before CloseDB.
                dtaInquiry.InsertCommand.CommandText = "BEGIN TRANSACTION; " & sbCommand.ToString
                ' For a batch, ExecuteNonQuery adds up the rows each statement affected, so
                ' deleting 1 and inserting 1 gives 2.
                retval = dtaInquiry.InsertCommand.ExecuteNonQuery

                ' Zero means no row was inserted, so the rollback also restores any row the delete
                ' removed.
                If retval > 0 Then
                    dtaInquiry.InsertCommand.CommandText = "  COMMIT TRANSACTION; "
                    dtaInquiry.InsertCommand.ExecuteNonQuery()
                    dtaInquiry.Dispose()
                    dbconn.CloseDB()
                    sbCommand = Nothing
                    Return True
                Else
                    dtaInquiry.InsertCommand.CommandText = "  ROLLBACK TRANSACTION; "
                    dtaInquiry.InsertCommand.ExecuteNonQuery()
                    dtaInquiry.Dispose()
                    dbconn.CloseDB()
                    sbCommand = Nothing
                    Return False
                End If
            End If
        Catch ex As Exception
            Try
                If dbconn.DBConnection IsNot Nothing AndAlso dbconn.DBConnection.State = ConnectionState.Open Then
                    ' The @@TRANCOUNT check avoids a ROLLBACK with no open transaction. Errors
                    ' here are ignored so the cleanup below still runs.
                    Dim rbCommand As New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION;", dbconn.DBConnection)
                    rbCommand.ExecuteNonQuery()
                    rbCommand.Dispose()
                End If
            Catch
            End Try
            dbconn.CloseDB()
            dtaInquiry.Dispose()
            sbCommand = Nothing

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Format of the scan time in the SQL text: its time of day only (the screen's time box holds a
    ''' time with no date, year 1, which no datetime column takes); SQL Server reads it on its base date.
    ''' </summary>
    Private Const DateTimeFormat As String = "HH:mm:ss"

    ''' <summary>
    ''' The mail password as it is stored: the program's own text encoding (clsEncode_Decode), which
    ''' the configuration screen decodes again when it shows the settings.
    ''' </summary>
    Private Function EncryptString(ByVal value As String) As String
        Return New clsEncode_Decode().Encode(value)
    End Function

End Class

' Saves queued document-relationship rows to the ComDocRelationshipTable table as one database
' transaction. Callers add DocumentRelTable rows through AddDocumentRelationTable, then call Save,
' which opens the connection held by the DBsetting object and sends each row through the same
' SqlCommand. A Delete row only removes the matching records, and every other operation removes
' them and inserts one new record. Save returns a status string, and it rolls back and rethrows
' any exception.
#Region "Namespace"
Imports System.Data.SqlClient
#End Region

Public Class clsDocumentLibrary


#Region "Declaration"


    ''' <summary>
    ''' One pending change, keyed by strDocType and intCompanyID. strType selects the work Save does
    ''' for it, and strDocName is read only when a record is inserted.
    ''' </summary>
    Structure DocumentRelTable
        Dim strDocName As String
        Dim strDocType As String
        Dim intCompanyID As Integer
        Dim strType As DataSetOperation

    End Structure

    ''' <summary>
    ''' Shared connection holder. Save relies on its OpenDB, DBConnection and CloseDB members, and
    ''' every statement in one Save runs on that single connection.
    ''' </summary>
    Dim oDBSetting As DBsetting
    ''' <summary>
    ''' Queue of pending rows, kept until a Save passes the whole loop. An early failure return or
    ''' an exception leaves the rows queued, so a later Save sends them again.
    ''' </summary>
    Dim alDocRelTable As ArrayList

#End Region


#Region "Constructor"


    ''' <summary>
    ''' The caller's DBsetting object is stored, not copied, so opening and closing here affects the
    ''' connection the caller holds.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)

        oDBSetting = dbSetting
        alDocRelTable = New ArrayList


    End Sub

#End Region

#Region "Function/Subroutine"

    Public Sub AddDocumentRelationTable(ByVal RelRow As DocumentRelTable)
        alDocRelTable.Add(RelRow)
    End Sub

    ''' <summary>
    ''' A row with DocType "INV" and CompanyID 5 marked Modified deletes every ISSYSTEM=0 record for
    ''' INV/5 and then inserts one record with the row's name. The same row marked Delete stops
    ''' after the delete.
    ''' </summary>
    Public Function Save() As String
        Dim myCommand As SqlCommand
        With oDBSetting
            .OpenDB()

            myCommand = New SqlCommand
            Try
            myCommand.CommandType = CommandType.Text
            myCommand.Connection = .DBConnection

            ' These statements run as plain text on the open connection, so the date format and
            ' the explicit transaction last for that session until COMMIT or ROLLBACK.
            myCommand.CommandText = "SET DATEFORMAT DMY "
            myCommand.ExecuteNonQuery()
            myCommand.CommandText = "BEGIN TRANSACTION"
            myCommand.ExecuteNonQuery()

            ' With an empty queue the loop is skipped, and Save still commits an empty transaction
            ' and reports success.
            If alDocRelTable.Count > 0 Then
                For Each objData In alDocRelTable
                    If Not objData Is Nothing Then
                        With CType(objData, DocumentRelTable)

                            If .strType = DataSetOperation.Delete Then
                                ' Records with ISSYSTEM other than 0 are never removed. A null
                                ' document type is sent as an empty string rather than as a null
                                ' value.
                                myCommand.CommandText = "DELETE FROM ComDocRelationshipTable WHERE DocType=@DocType AND CompanyID=@CompanyID AND ISSYSTEM=0"
                                myCommand.Parameters.AddWithValue("@DocType", If(.strDocType, String.Empty))
                                myCommand.Parameters.AddWithValue("@CompanyID", .intCompanyID)
                                Dim i As Integer = myCommand.ExecuteNonQuery
                                ' Parameters are cleared after each statement because the command
                                ' object is reused and the next statement adds the same names
                                ' again.
                                myCommand.Parameters.Clear()

                                ' ExecuteNonQuery returns the number of affected rows, so a delete
                                ' that matches nothing returns 0 and the loop continues. Only a
                                ' result of -1 triggers the rollback and the failure message.
                                If i = -1 Then
                                    myCommand.CommandText = "ROLLBACK TRANSACTION"
                                    myCommand.ExecuteNonQuery()
                                    myCommand.Dispose()

                                    oDBSetting.CloseDB()
                                    Return "Fail to save document relation table."
                                End If

                            ' Modified replaces the records: the delete clears the existing
                            ' non-system records for the pair, then the insert adds one record.
                            ElseIf .strType = DataSetOperation.Modified Then
                                myCommand.CommandText = "DELETE FROM ComDocRelationshipTable WHERE DocType=@DocType AND CompanyID=@CompanyID AND ISSYSTEM=0"
                                myCommand.Parameters.AddWithValue("@DocType", If(.strDocType, String.Empty))
                                myCommand.Parameters.AddWithValue("@CompanyID", .intCompanyID)

                                Dim i As Integer = myCommand.ExecuteNonQuery
                                myCommand.Parameters.Clear()

                                If i = -1 Then
                                    myCommand.CommandText = "ROLLBACK TRANSACTION"
                                    myCommand.ExecuteNonQuery()
                                    myCommand.Dispose()

                                    oDBSetting.CloseDB()
                                    Return "Fail to save document relation table."
                                End If

                                ' The insert sets only the name, type and company columns. Any
                                ' other column takes whatever value the table assigns.
                                myCommand.CommandText = "INSERT INTO ComDocRelationshipTable " & _
                                                        "(DocumentName,DocType,CompanyID)" & _
                                                        "VALUES(@DocumentName," & _
                                                               "@DocType," & _
                                                               "@CompanyID)"
                                myCommand.Parameters.AddWithValue("@DocumentName", If(.strDocName, String.Empty))
                                myCommand.Parameters.AddWithValue("@DocType", If(.strDocType, String.Empty))
                                myCommand.Parameters.AddWithValue("@CompanyID", .intCompanyID)

                                i = myCommand.ExecuteNonQuery
                                myCommand.Parameters.Clear()

                                If i = -1 Then
                                    myCommand.CommandText = "ROLLBACK TRANSACTION"
                                    myCommand.ExecuteNonQuery()
                                    myCommand.Dispose()

                                    oDBSetting.CloseDB()
                                    Return "Fail to save document relation table."
                                End If
                            Else

                                myCommand.CommandText = "DELETE FROM ComDocRelationshipTable WHERE DocType=@DocType AND CompanyID=@CompanyID AND ISSYSTEM=0"
                                myCommand.Parameters.AddWithValue("@DocType", If(.strDocType, String.Empty))
                                myCommand.Parameters.AddWithValue("@CompanyID", .intCompanyID)
                                Dim i As Integer = myCommand.ExecuteNonQuery
                                myCommand.Parameters.Clear()

                                If i = -1 Then
                                    myCommand.CommandText = "ROLLBACK TRANSACTION"
                                    myCommand.ExecuteNonQuery()
                                    myCommand.Dispose()

                                    oDBSetting.CloseDB()
                                    Return "Fail to save document relation table."
                                End If


                                myCommand.CommandText = "INSERT INTO ComDocRelationshipTable " & _
                                                        "(DocumentName,DocType,CompanyID)" & _
                                                        "VALUES(@DocumentName," & _
                                                               "@DocType," & _
                                                               "@CompanyID)"
                                myCommand.Parameters.AddWithValue("@DocumentName", If(.strDocName, String.Empty))
                                myCommand.Parameters.AddWithValue("@DocType", If(.strDocType, String.Empty))
                                myCommand.Parameters.AddWithValue("@CompanyID", .intCompanyID)

                                i = myCommand.ExecuteNonQuery
                                myCommand.Parameters.Clear()

                                If i = -1 Then
                                    myCommand.CommandText = "ROLLBACK TRANSACTION"
                                    myCommand.ExecuteNonQuery()
                                    myCommand.Dispose()

                                    oDBSetting.CloseDB()
                                    Return "Fail to save document relation table."
                                End If
                            End If
                        End With
                    End If
                Next
                ' The queue is cleared before COMMIT runs, so a failed commit still leaves the
                ' queue empty.
                alDocRelTable.Clear()
            End If

            myCommand.CommandText = "COMMIT TRANSACTION"
            myCommand.ExecuteNonQuery()
            Catch
                Try
                    myCommand.Parameters.Clear()
                    ' The @@TRANCOUNT guard stops a second rollback error when the transaction was
                    ' already rolled back or never began. Parameters are cleared first so leftover
                    ' values do not go out with this statement.
                    myCommand.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION"
                    myCommand.ExecuteNonQuery()
                Finally
                    .CloseDB()
                    myCommand.Dispose()
                End Try
                ' The original exception is rethrown after cleanup, so callers see an exception
                ' here instead of a failure string.
                Throw
            End Try


            ' On success the connection is closed before the function returns its message.
            .CloseDB()
            myCommand.Dispose()

        End With
        Return "Save Complete!"

    End Function

#End Region

End Class

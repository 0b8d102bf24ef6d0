''' <summary>
''' Queues transaction-type rows in memory and writes them to tblSrTxnType as hand-built SQL
''' batches. Callers fill SrTxnTypeTable values and pass new rows to AddRow and changed rows to
''' AddUpdateRow. They then call Save or Update, which open the shared DBsetting connection, wrap
''' one concatenated batch in BEGIN TRANSACTION and COMMIT, and empty their queue. Void soft-deletes
''' one record by ID, outside any transaction. Each write returns one of the string constants below,
''' and the nested Column and FieldSet classes hold the column-name constants.
''' </summary>
Public Class clsSrTxnType
    ''' <summary>
    ''' The connection wrapper shared with the caller; every write method opens it on entry and
    ''' closes it before returning.
    ''' </summary>
    Private dbSetting As DBsetting
    ''' <summary>
    ''' Rows waiting for Save; Save empties it as soon as the batch text is built.
    ''' </summary>
    Private SrTxnTypeArrayList As ArrayList
    ''' <summary>
    ''' Rows waiting for Update; each must carry the intSrTxnTypeID of an existing record, because
    ''' that ID is the only row filter Update uses.
    ''' </summary>
    Private UpdateSrTxnTypeArrayList As ArrayList
    ''' <summary>
    ''' One table row. Save and Update call Replace on strCode, strDesc, StrReserveCol1 to 8 and
    ''' StrReserveCol15, so these must hold a string, even an empty one, before the row is queued.
    ''' dtReserveCol11 and 12 carry dates as text, while StrReserveCol13 and 14 are Doubles despite
    ''' their prefix.
    ''' </summary>
    Structure SrTxnTypeTable
        Dim strCode As String
        Dim strDesc As String
        Dim intStatusID As Integer
        Dim intSrTxnTypeID As Integer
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
    ''' Keeps the given DBsetting and uses its connection for every statement, so this class and the
    ''' caller share its open or closed state.
    ''' </summary>
    Sub New(ByRef dbSetting As DBsetting)
        Me.dbSetting = dbSetting
        SrTxnTypeArrayList = New ArrayList
        UpdateSrTxnTypeArrayList = New ArrayList
    End Sub
    ''' <summary>
    ''' SrTxnTypeTable is a structure, so the ArrayList stores a boxed copy; changing the caller's
    ''' variable afterwards does not change the queued row.
    ''' </summary>
    Sub AddRow(ByVal AddRow As clsSrTxnType.SrTxnTypeTable)
        SrTxnTypeArrayList.Add(AddRow)
    End Sub

    ''' <summary>
    ''' Also stores a copy. Rows queued here are written only by Update, never by Save.
    ''' </summary>
    Sub AddUpdateRow(ByVal AddUpdateRow As clsSrTxnType.SrTxnTypeTable)
        UpdateSrTxnTypeArrayList.Add(AddUpdateRow)
    End Sub
    ''' <summary>
    ''' Returns "OK" on commit, "BadCon" when the batch reports -1 and is rolled back, and "Nothing"
    ''' when no rows were queued. Any exception is rethrown after a rollback.
    ''' </summary>
    Function Save() As String
        Dim strSQL As New System.Text.StringBuilder
        Dim CurRow As clsSrTxnType.SrTxnTypeTable = Nothing
        ' The connection is opened even when the queue is empty; the close near the end of the
        ' method handles that case.
        dbSetting.OpenDB()
        If Me.SrTxnTypeArrayList.Count > 0 Then

            ' The adapter only holds InsertCommand. Reusing that one command on one connection
            ' makes BEGIN, the batch and COMMIT or ROLLBACK run in the same session.
            Dim sqlcomm As New SqlClient.SqlDataAdapter
            Dim intResult As Integer
            Dim bTxnStarted As Boolean = False
            Try
            sqlcomm.InsertCommand = New SqlClient.SqlCommand
            sqlcomm.InsertCommand.Connection = dbSetting.DBConnection
            sqlcomm.InsertCommand.CommandType = CommandType.Text


            ' BEGIN runs as its own statement before the batch. bTxnStarted is set only after it
            ' succeeds, so the Catch sends ROLLBACK only when a transaction is open.
            sqlcomm.InsertCommand.CommandText = gc_strCommandStartWith
            sqlcomm.InsertCommand.ExecuteNonQuery()
            bTxnStarted = True

            Dim i As Integer
            ' Every row is appended to the same StringBuilder with no separator, so the whole
            ' queue goes to SQL Server as one batch of consecutive INSERT statements.
            For i = 0 To Me.SrTxnTypeArrayList.Count - 1
                CurRow = CType(Me.SrTxnTypeArrayList(i), clsSrTxnType.SrTxnTypeTable)

                ' The values below must follow this column order, with intCompanyID last.
                ' intSrTxnTypeID is not listed, so Save never writes the ID field of a row.
                strSQL.Append("Insert Into tblSrTxnType (strCode,strDesc,intStatusID,StrReserveCol1,StrReserveCol2,StrReserveCol3,StrReserveCol4,StrReserveCol5,StrReserveCol6,StrReserveCol7,StrReserveCol8,")
                strSQL.Append("bReserveCol9,bReserveCol10,dtReserveCol11,dtReserveCol12,StrReserveCol13,StrReserveCol14,")
                strSQL.Append("StrReserveCol15,intCompanyID")
                strSQL.Append(") values ('")
                ' Doubling quotes keeps text inside its literal; for example, O'Neil is written as
                ' 'O''Neil'.
                strSQL.Append(CurRow.strCode.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.strDesc.Replace("'", "''"))
                strSQL.Append("',")
                strSQL.Append(CurRow.intStatusID)
                strSQL.Append(",'")
                strSQL.Append(CurRow.StrReserveCol1.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol2.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol3.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol4.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol5.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol6.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol7.Replace("'", "''"))
                strSQL.Append("','")
                strSQL.Append(CurRow.StrReserveCol8.Replace("'", "''"))
                strSQL.Append("',")
                ' Booleans are written as the literals 0 and 1 for the bit columns.
                If CurRow.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                strSQL.Append(",")
                If CurRow.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                ' A Nothing or blank date string becomes NULL, and so does any text that parses as
                ' 1 Jan 1900. Any other text, including text IsDate rejects, is quoted exactly as
                ' given with no quote doubling, so SQL Server does the final date conversion.
                If CurRow.dtReserveCol11 Is Nothing OrElse CurRow.dtReserveCol11.Trim = String.Empty Then
                    strSQL.Append(",NULL")
                Else
                    If IsDate(CurRow.dtReserveCol11) AndAlso CDate(CurRow.dtReserveCol11) = CDate("1 Jan 1900") Then
                        strSQL.Append(",NULL")
                    Else
                        strSQL.Append(",'")
                        strSQL.Append(CurRow.dtReserveCol11)
                        strSQL.Append("'")
                    End If
                End If
                If CurRow.dtReserveCol12 Is Nothing OrElse CurRow.dtReserveCol12.Trim = String.Empty Then
                    strSQL.Append(",NULL")
                Else
                    If IsDate(CurRow.dtReserveCol12) AndAlso CDate(CurRow.dtReserveCol12) = CDate("1 Jan 1900") Then
                        strSQL.Append(",NULL")
                    Else
                        strSQL.Append(",'")
                        strSQL.Append(CurRow.dtReserveCol12)
                        strSQL.Append("'")
                    End If
                End If
                strSQL.Append(",")
                ' Invariant culture keeps the decimal point. For example, 2.5 is written as 2.5,
                ' not as 2,5, which the statement would read as two values.
                strSQL.Append(CurRow.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                strSQL.Append(",")
                strSQL.Append(CurRow.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))
                strSQL.Append(",'")
                strSQL.Append(CurRow.StrReserveCol15.Replace("'", "''"))
                strSQL.Append("',")
                strSQL.Append(CurRow.intCompanyID)
                strSQL.Append(")")
            Next
            ' The queue is emptied before the batch runs, so rows from a failed Save are gone and
            ' must be queued again.
            Me.SrTxnTypeArrayList.Clear()
            sqlcomm.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing

            ' ExecuteNonQuery returns the total rows affected across the batch. -1 means no count
            ' came back, and that case is rolled back and reported as "BadCon".
            intResult = sqlcomm.InsertCommand.ExecuteNonQuery
            If intResult = -1 Then
                sqlcomm.InsertCommand.CommandText = gc_strCommandRollBack
                sqlcomm.InsertCommand.ExecuteNonQuery()
                sqlcomm.Dispose()
                dbSetting.CloseDB()
                Return gc_strReturn
            End If
            sqlcomm.InsertCommand.CommandText = gc_strCommandCommit
            sqlcomm.InsertCommand.ExecuteNonQuery()
            sqlcomm.Dispose()
            dbSetting.CloseDB()
            Return gc_strSuccess
            Catch ex As Exception
                If bTxnStarted Then
                    Try
                        sqlcomm.InsertCommand.CommandText = gc_strCommandRollBack
                        sqlcomm.InsertCommand.ExecuteNonQuery()
                    Catch
                    End Try
                End If
                sqlcomm.Dispose()
                dbSetting.CloseDB()
                Throw
            End Try
        End If
        ' Reached only when the queue was empty; nothing was sent to the database.
        dbSetting.CloseDB()
        Return gc_strNothing
    End Function
    ''' <summary>
    ''' Follows the same flow as Save but builds one UPDATE per row, keyed on intSrTxnTypeID;
    ''' intCompanyID is never changed. An ID that matches no record affects zero rows without error.
    ''' For example, with two rows of which one ID is missing, the count is 1, which is not -1, so
    ''' the batch commits and "OK" is returned.
    ''' </summary>
    Function Update() As String
        Dim strSQL As New System.Text.StringBuilder
        Dim CurRow As clsSrTxnType.SrTxnTypeTable = Nothing
        dbSetting.OpenDB()
        If Me.UpdateSrTxnTypeArrayList.Count > 0 Then

            Dim sqlcomm As New SqlClient.SqlDataAdapter
            Dim intResult As Integer
            Dim bTxnStarted As Boolean = False
            Try
            sqlcomm.InsertCommand = New SqlClient.SqlCommand
            sqlcomm.InsertCommand.Connection = dbSetting.DBConnection
            sqlcomm.InsertCommand.CommandType = CommandType.Text


            sqlcomm.InsertCommand.CommandText = gc_strCommandStartWith
            sqlcomm.InsertCommand.ExecuteNonQuery()
            bTxnStarted = True

            Dim i As Integer
            For i = 0 To Me.UpdateSrTxnTypeArrayList.Count - 1
                CurRow = CType(Me.UpdateSrTxnTypeArrayList(i), clsSrTxnType.SrTxnTypeTable)

                ' Each UPDATE follows straight after the previous one with no separator, like the
                ' INSERTs in Save.
                strSQL.Append("Update tblSrTxnType Set strCode= '")
                strSQL.Append(CurRow.strCode.Replace("'", "''"))
                strSQL.Append("',strDesc = '")
                strSQL.Append(CurRow.strDesc.Replace("'", "''"))
                strSQL.Append("',intStatusID = ")
                strSQL.Append(CurRow.intStatusID)
                strSQL.Append(",StrReserveCol1='")
                strSQL.Append(CurRow.StrReserveCol1.Replace("'", "''"))
                strSQL.Append("',StrReserveCol2='")
                strSQL.Append(CurRow.StrReserveCol2.Replace("'", "''"))
                strSQL.Append("',StrReserveCol3='")
                strSQL.Append(CurRow.StrReserveCol3.Replace("'", "''"))
                strSQL.Append("',StrReserveCol4='")
                strSQL.Append(CurRow.StrReserveCol4.Replace("'", "''"))
                strSQL.Append("',StrReserveCol5='")
                strSQL.Append(CurRow.StrReserveCol5.Replace("'", "''"))
                strSQL.Append("',StrReserveCol6='")
                strSQL.Append(CurRow.StrReserveCol6.Replace("'", "''"))
                strSQL.Append("',StrReserveCol7='")
                strSQL.Append(CurRow.StrReserveCol7.Replace("'", "''"))
                strSQL.Append("',StrReserveCol8='")
                strSQL.Append(CurRow.StrReserveCol8.Replace("'", "''"))
                strSQL.Append("',bReserveCol9=")
                If CurRow.bReserveCol9 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If
                strSQL.Append(",bReserveCol10=")
                If CurRow.bReserveCol10 = False Then
                    strSQL.Append(0)
                Else
                    strSQL.Append(1)
                End If

                ' Same NULL rule as Save: Nothing, blank or 1 Jan 1900 clears the column, and
                ' other text is quoted as given.
                If CurRow.dtReserveCol11 Is Nothing OrElse CurRow.dtReserveCol11.Trim = String.Empty Then
                    strSQL.Append(",dtReserveCol11=NULL")
                Else
                    If IsDate(CurRow.dtReserveCol11) AndAlso CDate(CurRow.dtReserveCol11) = CDate("1 Jan 1900") Then
                        strSQL.Append(",dtReserveCol11=NULL")
                    Else
                        strSQL.Append(",dtReserveCol11='")
                        strSQL.Append(CurRow.dtReserveCol11)
                        strSQL.Append("'")
                    End If
                End If
                If CurRow.dtReserveCol12 Is Nothing OrElse CurRow.dtReserveCol12.Trim = String.Empty Then
                    strSQL.Append(",dtReserveCol12=NULL")
                Else
                    If IsDate(CurRow.dtReserveCol12) AndAlso CDate(CurRow.dtReserveCol12) = CDate("1 Jan 1900") Then
                        strSQL.Append(",dtReserveCol12=NULL")
                    Else
                        strSQL.Append(",dtReserveCol12='")
                        strSQL.Append(CurRow.dtReserveCol12)
                        strSQL.Append("'")
                    End If
                End If


                ' Invariant culture again, so the Doubles keep a decimal point in the SET list.
                strSQL.Append(",StrReserveCol13=")
                strSQL.Append(CurRow.StrReserveCol13.ToString(System.Globalization.CultureInfo.InvariantCulture))
                strSQL.Append(",StrReserveCol14=")
                strSQL.Append(CurRow.StrReserveCol14.ToString(System.Globalization.CultureInfo.InvariantCulture))

                strSQL.Append(",StrReserveCol15='")
                strSQL.Append(CurRow.StrReserveCol15.Replace("'", "''"))


                ' The leading quote closes the StrReserveCol15 literal. An unset intSrTxnTypeID
                ' keeps the structure default of 0, and the filter then uses that value.
                strSQL.Append("' where intSrTxnTypeID=" & CurRow.intSrTxnTypeID & "")
            Next
            ' Cleared before execution, as in Save; a failed Update loses its queued rows.
            Me.UpdateSrTxnTypeArrayList.Clear()
            sqlcomm.InsertCommand.CommandText = strSQL.ToString
            strSQL = Nothing

            ' A count of -1 is rolled back as "BadCon"; any other count, zero included, is
            ' committed.
            intResult = sqlcomm.InsertCommand.ExecuteNonQuery
            If intResult = -1 Then
                sqlcomm.InsertCommand.CommandText = gc_strCommandRollBack
                sqlcomm.InsertCommand.ExecuteNonQuery()
                sqlcomm.Dispose()
                dbSetting.CloseDB()
                Return gc_strReturn
            End If

            sqlcomm.InsertCommand.CommandText = gc_strCommandCommit
            sqlcomm.InsertCommand.ExecuteNonQuery()
            sqlcomm.Dispose()
            dbSetting.CloseDB()
            Return gc_strSuccess
            Catch ex As Exception
                If bTxnStarted Then
                    Try
                        sqlcomm.InsertCommand.CommandText = gc_strCommandRollBack
                        sqlcomm.InsertCommand.ExecuteNonQuery()
                    Catch
                    End Try
                End If
                sqlcomm.Dispose()
                dbSetting.CloseDB()
                Throw
            End Try
        End If
        dbSetting.CloseDB()
        Return gc_strNothing
    End Function
    ''' <summary>
    ''' Soft delete: sets Deleted = 1 on the record instead of removing it, and runs without an
    ''' explicit transaction. Any count other than -1 returns "OK", including 0 when no record has
    ''' that ID.
    ''' </summary>
    Function Void(ByVal SrTxnTypeID As Integer) As String
        Dim strSQL As String
        Dim sqlcomm As New SqlClient.SqlDataAdapter
        Dim intResult As Integer

        dbSetting.OpenDB()

        sqlcomm.InsertCommand = New SqlClient.SqlCommand
        sqlcomm.InsertCommand.Connection = dbSetting.DBConnection
        sqlcomm.InsertCommand.CommandType = CommandType.Text
        ' The ID is an Integer, so it is concatenated as a plain number with no quoting.
        strSQL = "Update tblSrTxnType Set Deleted = 1 where intSrTxnTypeID = " & SrTxnTypeID & ""


        sqlcomm.InsertCommand.CommandText = strSQL
        intResult = sqlcomm.InsertCommand.ExecuteNonQuery
        If intResult <> -1 Then
            sqlcomm.Dispose()
            dbSetting.CloseDB()
            Return gc_strSuccess
        End If
        sqlcomm.Dispose()
        dbSetting.CloseDB()
        Return gc_strReturn
    End Function

    ''' <summary>The columns of the master list the viewer shows (RUN_NO: the record's ID, which Void takes).</summary>
    Public NotInheritable Class Column
        Public Const RUN_NO As String = "RowNum"
    End Class

    ' The transaction statements of Save and Update, and what they return (the editor takes "OK"
    ' as saved, "BadCon" as failed).
    Private Const gc_strCommandStartWith As String = "BEGIN TRANSACTION"
    Private Const gc_strCommandCommit As String = "COMMIT"
    Private Const gc_strCommandRollBack As String = "ROLLBACK"
    Private Const gc_strSuccess As String = "OK"
    Private Const gc_strReturn As String = "BadCon"
    ''' <summary>
    ''' A literal string, not the VB keyword; Save and Update return it when their queue was empty.
    ''' </summary>
    Private Const gc_strNothing As String = "Nothing"

    ''' <summary>
    ''' The field names of a transaction type: the stock-in template's field for it (TxnCode), the
    ''' columns of the type list (tblSrTxnType) the pickers bind, and its reserve fields.
    ''' </summary>
    Public NotInheritable Class FieldSet
        ''' <summary>The template field that holds the document's transaction type.</summary>
        Public Const TxnCode As String = "TxnCode"
        ''' <summary>The type's code, which the picker shows and stores.</summary>
        Public Const DisplayCode As String = "strCode"
        ''' <summary>
        ''' Names the description column, which Save and Update write from strDesc.
        ''' </summary>
        Public Const TxnDesc As String = "strDesc"
        ''' <summary>
        ''' Holds the same column name as DisplayCode.
        ''' </summary>
        Public Const strCode As String = "strCode"
        ''' <summary>The record's ID.</summary>
        Public Const PrimaryID As String = "intSrTxnTypeID"
        ''' <summary>
        ''' These reserve names match the SrTxnTypeTable fields and the column names used in the
        ''' INSERT and UPDATE text.
        ''' </summary>
        Public Const ReserveCol1 As String = "StrReserveCol1"
        Public Const ReserveCol2 As String = "StrReserveCol2"
        Public Const ReserveCol3 As String = "StrReserveCol3"
        Public Const ReserveCol4 As String = "StrReserveCol4"
        Public Const ReserveCol5 As String = "StrReserveCol5"
        Public Const ReserveCol6 As String = "StrReserveCol6"
        Public Const ReserveCol7 As String = "StrReserveCol7"
        Public Const ReserveCol8 As String = "StrReserveCol8"
        ''' <summary>
        ''' Bit columns, which Save and Update write as 0 or 1.
        ''' </summary>
        Public Const ReserveCol9 As String = "bReserveCol9"
        Public Const ReserveCol10 As String = "bReserveCol10"
        ''' <summary>
        ''' Date columns, which Save and Update set to NULL when the value is blank or 1 Jan 1900.
        ''' </summary>
        Public Const ReserveCol11 As String = "dtReserveCol11"
        Public Const ReserveCol12 As String = "dtReserveCol12"
        ''' <summary>
        ''' Despite the Str prefix, these two columns receive the structure's Doubles, written in
        ''' invariant culture.
        ''' </summary>
        Public Const ReserveCol13 As String = "StrReserveCol13"
        Public Const ReserveCol14 As String = "StrReserveCol14"
        Public Const ReserveCol15 As String = "StrReserveCol15"
    End Class
End Class

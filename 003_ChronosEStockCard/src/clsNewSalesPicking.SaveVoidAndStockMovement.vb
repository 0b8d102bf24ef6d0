' Saves a sales picking transaction and its attachments, voids a picking, and posts picked stock
' as an outgoing stock movement, all through SqlCommand objects against SQL Server. Save runs
' SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment and SaveSalesRelations in that order
' on one connection it opens itself, and stops at the first step that returns False.
' RemoveTxnAttachment and VoidTxn open and close the shared p_Db connection themselves, while the
' other methods work on a connection the caller has already opened. UpdatePickStockToSrMovement
' reads the picked rows for a revision and runs a command per row. It then releases reserved
' quantity and fills a movement DataSet through the two Retrieve methods before handing it to
' clsOUT.InsertOUTTransaction.
Imports Chronos.EStockCard.Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW
Partial Public Class clsNewSalesPicking

#Region "Variables"
    ''' <summary>
    ''' Shared database setting. Save uses only its connection string, while RemoveTxnAttachment,
    ''' VoidTxn and UpdateSalesPickingTable use its DBConnection, so it must hold a usable setting
    ''' before any of them is called.
    ''' </summary>
    Private p_Db As DBsetting
#End Region

#Region "Function/Subroutine"
    ''' <summary>
    ''' Writes each flagged attachment row with the current revision number and user, on the
    ''' caller's connection. A null or empty AttachmentTable counts as success. The first row whose
    ''' ExecuteNonQuery returns -1 stops the loop with False, and rows already written stay written.
    ''' A SqlException gives False, and any other exception reaches the caller.
    ''' </summary>
    Public Function SaveAttachment(ByRef sqlconn As SqlClient.SqlConnection) As Boolean

        Dim blnSaveSuccess As Boolean = True
        Try
            If AttachmentTable Is Nothing OrElse AttachmentTable.Rows.Count = 0 Then
                Return True
            End If

            Dim cmd As New SqlClient.SqlCommand
            Dim intRet As Integer
            For Each drAttach As DataRow In AttachmentTable.Rows
                ' Deleted rows are skipped because reading the items of a deleted DataRow throws.
                ' Only rows whose flag column equals the fixed text are saved, so rows already
                ' stored are not written again.
                If drAttach.RowState <> DataRowState.Deleted AndAlso drAttach.Item(cV8pjxMN6(2697312)).ToString.Equals(cV8pjxMN6(2697336)) Then
                    cmd.Connection = sqlconn
                    cmd.CommandText = cV8pjxMN6(2697344)
                    ' The one command object is reused for every row, so its parameters are
                    ' cleared first. Adding them again without clearing would duplicate the
                    ' parameter names.
                    cmd.Parameters.Clear()
                    ' CLng throws InvalidCastException on empty or non-numeric text. That is not a
                    ' SqlException, so it leaves this method uncaught.
                    cmd.Parameters.Add(cV8pjxMN6(2697680), SqlDbType.BigInt).Value = CLng(drAttach.Item(cV8pjxMN6(2697704)).ToString)
                    cmd.Parameters.Add(cV8pjxMN6(2697726), SqlDbType.Int).Value = MasterRow.intRevTxnNo
                    cmd.Parameters.Add(cV8pjxMN6(2697752), SqlDbType.NVarChar, f.NVarcharLength).Value = f.Signature.UserID
                    cmd.Parameters.Add(cV8pjxMN6(2697772), SqlDbType.NVarChar, f.NVarcharLength).Value = drAttach.Item(cV8pjxMN6(2697794)).ToString
                    cmd.Parameters.Add(cV8pjxMN6(2697814), SqlDbType.NVarChar, f.NVarcharLength).Value = drAttach.Item(cV8pjxMN6(2697826)).ToString
                    intRet = cmd.ExecuteNonQuery
                    If intRet = -1 Then
                        blnSaveSuccess = False
                        GoTo TheEnd
                    Else
                        ' Stamps the revision number back into the row so the in-memory table
                        ' matches what was just stored.
                        drAttach.Item(cV8pjxMN6(2697836)) = MasterRow.intRevTxnNo
                    End If
                End If
            Next
        Catch ex As SqlClient.SqlException
            blnSaveSuccess = False
        End Try

TheEnd:
        Return blnSaveSuccess
    End Function

    ''' <summary>
    ''' Builds the command by placing the attachment id between two fixed text pieces and runs it on
    ''' the p_Db connection. Returns False when ExecuteNonQuery reports -1 or a SqlException occurs,
    ''' and shows the exception message to the user.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim intRet As Integer
        Dim blnReturnValue As Boolean = True
        Dim cmd As New SqlClient.SqlCommand

        Try
            cmd.CommandText = cV8pjxMN6(2697860) & _AttachInfo.intAttachID & cV8pjxMN6(2697952)
            ' OpenDB comes before DBConnection is read, so the command gets the opened connection.
            p_Db.OpenDB()
            cmd.Connection = p_Db.DBConnection
            intRet = cmd.ExecuteNonQuery
            If intRet = -1 Then
                blnReturnValue = False
                ' Jumping out of the Try with GoTo still runs the Finally block, so CloseDB runs
                ' on every path.
                GoTo TheEnd
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            blnReturnValue = False
        Finally
            p_Db.CloseDB()
        End Try

TheEnd:
        Return blnReturnValue

    End Function

    ''' <summary>
    ''' Returns False with no database work when intCompanyID is 0. Otherwise it runs an opening
    ''' command, then the five save steps. A failing step runs its own command and returns False.
    ''' Success runs a final command, and any exception runs another one and shows the message.
    ''' </summary>
    Public Function Save() As Boolean
        Save = True
        Dim sbMaterialWarehouseList As New System.Text.StringBuilder
        If MasterRow.intCompanyID = 0 Then
            Return False
        End If
        Dim cmd As New SqlClient.SqlCommand
        ' Every step receives this same connection, so all of their commands run on it.
        Using cn As New SqlClient.SqlConnection(p_Db.DBConnectionString)
            Try
                cn.Open()
                cmd.Connection = cn
                cmd.CommandText = cV8pjxMN6(2697958)
                cmd.ExecuteNonQuery()

                ' SaveAttachment stamps rows with MasterRow.intRevTxnNo, so it is kept after
                ' SaveMaster and SaveMasterRev in this sequence.
                If Not SaveMaster(cn) Then
                    cmd.CommandText = cV8pjxMN6(2698020)
                    cmd.ExecuteNonQuery()
                    Save = False
                    GoTo TheEnd
                End If

                If Not SaveMasterRev(cn) Then
                    cmd.CommandText = cV8pjxMN6(2698066)
                    cmd.ExecuteNonQuery()
                    cn.Close()
                    Save = False
                    GoTo TheEnd
                End If

                If Not SaveRevRelDetail(cn) Then
                    cmd.CommandText = cV8pjxMN6(2698112)
                    cmd.ExecuteNonQuery()
                    Save = False
                    GoTo TheEnd
                End If

                If Not SaveAttachment(cn) Then
                    cmd.CommandText = cV8pjxMN6(2698158)
                    cmd.ExecuteNonQuery()
                    Save = False
                    GoTo TheEnd
                End If
                If Not SaveSalesRelations(cn) Then
                    cmd.CommandText = cV8pjxMN6(2698204)
                    cmd.ExecuteNonQuery()
                    Save = False
                    GoTo TheEnd
                End If

                ' Reached only when all five steps returned True.
                cmd.CommandText = cV8pjxMN6(2698250)
                cmd.ExecuteNonQuery()
                Save = True


            Catch ex As Exception
                cmd.CommandText = cV8pjxMN6(2698292)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                MsgBox(ex.Message)
                Save = False
            Finally
                cn.Close()
            End Try
        End Using

' Jumping here from inside the Using still disposes cn. The function returns whatever was last
' assigned to Save.
TheEnd:

    End Function


    ''' <summary>
    ''' Builds the statement from three fixed pieces with the revision number inserted, and runs it
    ''' on p_Db.DBConnection without opening it, so the caller must already have opened that
    ''' connection (VoidTxn does). Returns False on a -1 row count or a SqlException. _VoidInfo is
    ''' passed ByRef but is not changed.
    ''' </summary>
    Public Function UpdateSalesPickingTable(ByRef _VoidInfo As VoidInfo) As Boolean
        Dim blnReturnValue As Boolean = True
        Dim cmd As New SqlClient.SqlCommand
        Dim intRet As Integer

        Try
            cmd.Connection = p_Db.DBConnection
            Dim sbUpdate As New System.Text.StringBuilder

            sbUpdate.Append(cV8pjxMN6(2698338))

            sbUpdate.Append(cV8pjxMN6(2698558))

            sbUpdate.Append(cV8pjxMN6(2698576) & _VoidInfo.intRevTxnNo & cV8pjxMN6(2698606))

            cmd.CommandText = sbUpdate.ToString
            intRet = cmd.ExecuteNonQuery
            If intRet = -1 Then
                blnReturnValue = False
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            blnReturnValue = False
        End Try
        Return blnReturnValue
    End Function

    ''' <summary>
    ''' Acts only when strType equals one fixed value. Any other type does no work apart from
    ''' CloseDB and returns False. For the matching type it runs an opening command, updates the
    ''' picking table, then releases reserved quantity for the transaction number. Each failure runs
    ''' its own command, and True is returned only after the closing command succeeds.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim sbSql As System.Text.StringBuilder = Nothing
        ' Starting at False means every early exit, jump or caught exception returns False.
        VoidTxn = False
        Try
            cmd = New SqlClient.SqlCommand
            sbSql = New System.Text.StringBuilder

            Dim strVoidtype As String = _voidInfo.strType
            Select Case strVoidtype
                Case cV8pjxMN6(2698614)
                    p_Db.OpenDB()
                    cmd.Connection = p_Db.DBConnection
                    cmd.CommandText = cV8pjxMN6(2698626)
                    cmd.ExecuteNonQuery()

                    If UpdateSalesPickingTable(_voidInfo) = False Then
                        cmd.CommandText = cV8pjxMN6(2698688)
                        cmd.ExecuteNonQuery()
                        GoTo TheEnd
                    End If
                    ' Runs on the same p_Db connection that the opening command and
                    ' UpdateSalesPickingTable used.
                    If UpdateReserveQtyAndUnlockInventory(p_Db.DBConnection, _voidInfo.strTxnNo, f.CompanyID) = False Then
                        cmd.CommandText = cV8pjxMN6(2698734)
                        cmd.ExecuteNonQuery()
                        GoTo TheEnd
                    End If

                    cmd.CommandText = cV8pjxMN6(2698780)
                    cmd.ExecuteNonQuery()

                    VoidTxn = True

            End Select

        Catch ex As Exception

            ' The exception is not reported. The method returns False and Finally still closes
            ' p_Db.
            cmd.Dispose()
            sbSql = Nothing
        Finally
            p_Db.CloseDB()
        End Try
TheEnd:
    End Function

    ''' <summary>
    ''' Loads one result set for the revision number on the caller's connection and copies its
    ''' values into dsaddinfo's first table by name. For each result column, the first non-deleted
    ''' row whose name column matches the column name, trimmed and compared case-insensitively, gets
    ''' that column's value. For example, a result column "Qty" matches a row named " qty ". With
    ''' several result rows, later rows overwrite earlier ones. An empty result leaves dsaddinfo
    ''' unchanged and returns True.
    ''' </summary>
    Public Function RetrieveItemSpecificInfoForByTxnNo(ByRef _confirminfo As ConfirmInfo, ByVal dsaddinfo As DataSet, ByRef sqlconn As SqlClient.SqlConnection) As Boolean
        Dim blnRetrieveSuccess As Boolean = True
        Try
            Using cmd As New SqlClient.SqlCommand
                cmd.Connection = sqlconn

                Dim sqladap As New SqlClient.SqlDataAdapter
                sqladap.SelectCommand = cmd
                'rev no
                cmd.Parameters.Add(cV8pjxMN6(2698822), SqlDbType.Int).Value = _confirminfo.intRevTxnNo

                sqladap.SelectCommand.CommandText = cV8pjxMN6(2698848)

                Dim ds As New DataSet

                sqladap.Fill(ds)

                If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                    For Each drinfo As DataRow In ds.Tables(0).Rows
                        For Each dcinfo As DataColumn In ds.Tables(0).Columns
                            ' dsaddinfo must have at least one table. Otherwise Tables(0) throws
                            ' an exception that is not a SqlException, so it is not caught here.
                            For Each drAdd As DataRow In dsaddinfo.Tables(0).Rows
                                If drAdd.RowState <> DataRowState.Deleted AndAlso drAdd.Item(cV8pjxMN6(2699464)).ToString.ToUpper.Trim.Equals(dcinfo.ColumnName.ToUpper.Trim) Then
                                    drAdd.Item(cV8pjxMN6(2699488)) = drinfo.Item(dcinfo)
                                    ' Exit For leaves only the innermost loop, so just the first
                                    ' matching row receives the value and the next column is
                                    ' tried.
                                    Exit For
                                End If
                            Next

                        Next
                    Next

                End If

            End Using

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            blnRetrieveSuccess = False
        End Try

TheEnd:
        Return blnRetrieveSuccess
    End Function

    ''' <summary>
    ''' Works like RetrieveItemSpecificInfoForByTxnNo, but without Exit For, so every matching row
    ''' is set. A row that matches no column but whose name column equals a fixed text receives
    ''' strOperationTask instead. That ElseIf is checked once per result column, so such a row is
    ''' set repeatedly with the same value.
    ''' </summary>
    Public Function RetrieveSalesPickingInfoForStockUpdated(ByRef _confirmInfo As ConfirmInfo, ByRef dsaddinfo As DataSet, ByRef sqlconn As SqlClient.SqlConnection) As Boolean
        Dim blnRetrieveSuccess As Boolean = True


        Try
            Using cmd As New SqlClient.SqlCommand
                cmd.Connection = sqlconn

                Dim sqladap As New SqlClient.SqlDataAdapter
                cmd.Parameters.Add(cV8pjxMN6(2699502), SqlDbType.Int).Value = _confirmInfo.intRevTxnNo
                sqladap.SelectCommand = cmd

                sqladap.SelectCommand.CommandText = cV8pjxMN6(2699528)

                Dim ds As New DataSet
                sqladap.Fill(ds)

                If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                    For Each drinfo As DataRow In ds.Tables(0).Rows
                        For Each dcinfo As DataColumn In ds.Tables(0).Columns
                            For Each drAdd As DataRow In dsaddinfo.Tables(0).Rows
                                If (drAdd.RowState <> DataRowState.Deleted) Then

                                    If (drAdd.Item(cV8pjxMN6(2699894)).ToString.ToUpper.Trim.Equals(dcinfo.ColumnName.ToUpper.Trim)) Then

                                        drAdd.Item(cV8pjxMN6(2699918)) = drinfo.Item(dcinfo)
                                    ElseIf (drAdd.Item(cV8pjxMN6(2699932)).ToString.Trim.Equals(cV8pjxMN6(2699956))) Then

                                        drAdd.Item(cV8pjxMN6(2699976)) = _confirmInfo.strOperationTask

                                    End If
                                End If
                            Next
                        Next
                    Next
                End If
            End Using
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            blnRetrieveSuccess = False
        End Try

TheEnd:
        Return blnRetrieveSuccess
    End Function

    ''' <summary>
    ''' Returns True with no changes when the picked-rows query yields no rows. Otherwise it runs a
    ''' command per row, releases reserved quantity once, builds and fills the movement DataSet, and
    ''' inserts the outgoing transaction. The first failing step returns False, and earlier steps
    ''' are not undone here.
    ''' </summary>
    Public Function UpdatePickStockToSrMovement(ByRef _confirmInfo As ConfirmInfo, ByRef sqlconn As SqlClient.SqlConnection) As Boolean
        Dim blnResult As Boolean = True
        Try
            Dim cmd As New SqlClient.SqlCommand
            Dim sqlAdp As New SqlClient.SqlDataAdapter
            Dim dsResult As New DataSet
            Dim dsSPmovement As New DataSet
            Dim dsAdvancedSearch As DataSet
            dsAdvancedSearch = LookupINField(sqlconn, f.CompanyID, False, True, False)

            cmd.Connection = sqlconn
            cmd.Parameters.Add(cV8pjxMN6(2699990), SqlDbType.Int)
            cmd.Parameters.Add(cV8pjxMN6(2700016), SqlDbType.NVarChar, f.NVarcharLength)
            cmd.Parameters.Add(cV8pjxMN6(2700036), SqlDbType.NVarChar, f.NVarcharLength)

            ' All parameters start as DBNull so that only the revision number filters the select.
            ' The other two are filled per row in the loop below.
            cmd.Parameters(cV8pjxMN6(2700060)).Value = DBNull.Value
            cmd.Parameters(cV8pjxMN6(2700086)).Value = DBNull.Value
            cmd.Parameters(cV8pjxMN6(2700106)).Value = DBNull.Value
            cmd.Parameters(cV8pjxMN6(2700130)).Value = _confirmInfo.intRevTxnNo

            cmd.CommandText = cV8pjxMN6(2700156)
            sqlAdp.SelectCommand = cmd
            ' The table is filled under a fixed name, and the Contains check below looks it up by
            ' that name.
            sqlAdp.Fill(dsResult, cV8pjxMN6(2700666))
            Dim intRet As Integer
            If dsResult.Tables.Contains(cV8pjxMN6(2700696)) AndAlso dsResult.Tables(cV8pjxMN6(2700726)).Rows.Count > 0 Then
                For Each sr As DataRow In dsResult.Tables(cV8pjxMN6(2700756)).Rows
                    ' The same command and parameter set are reused, so the command text is
                    ' switched from the select to the per-row command before each run.
                    cmd.Parameters(cV8pjxMN6(2700786)).Value = _confirmInfo.UserID
                    cmd.Parameters(cV8pjxMN6(2700806)).Value = sr.Item(cV8pjxMN6(2700830)).ToString
                    cmd.CommandText = cV8pjxMN6(2700852)
                    intRet = cmd.ExecuteNonQuery
                    If intRet = -1 Then
                        blnResult = False
                        GoTo TheEnd
                    End If
                Next


                ' Runs once for the whole transaction, after all rows succeeded.
                If UpdateReserveQtyAndUnlockInventory(sqlconn, _confirmInfo.strTxnNo, _confirmInfo.intCompanyID) = False Then
                    blnResult = False
                    GoTo TheEnd
                End If


                Dim streleaseTabel As New clsStockRelease
                dsSPmovement = Nothing
                dsSPmovement = LookupOUTField(sqlconn, f.CompanyID, False, False)
                If Not dsSPmovement Is Nothing AndAlso dsSPmovement.Tables.Count > 0 Then

                    Dim drRelease As DataRow
                    ' Appends two fixed rows to the movement table, the first carrying the
                    ' transaction number and the second an empty value. The Retrieve methods later
                    ' fill rows in this table by matching their name column.
                    drRelease = dsSPmovement.Tables(0).NewRow
                    drRelease.Item(cV8pjxMN6(2701138)) = cV8pjxMN6(2701162)
                    drRelease.Item(cV8pjxMN6(2701182)) = cV8pjxMN6(2701208)
                    drRelease.Item(cV8pjxMN6(2701216)) = cV8pjxMN6(2701250)
                    drRelease.Item(cV8pjxMN6(2701266)) = _confirmInfo.strTxnNo
                    dsSPmovement.Tables(0).Rows.Add(drRelease)

                    drRelease = dsSPmovement.Tables(0).NewRow
                    drRelease.Item(cV8pjxMN6(2701280)) = cV8pjxMN6(2701304)
                    drRelease.Item(cV8pjxMN6(2701324)) = cV8pjxMN6(2701350)
                    drRelease.Item(cV8pjxMN6(2701358)) = cV8pjxMN6(2701392)
                    drRelease.Item(cV8pjxMN6(2701408)) = String.Empty
                    dsSPmovement.Tables(0).Rows.Add(drRelease)

                End If

                ' Item-specific values are copied after the sales picking values. Where both
                ' result sets share a column name, the first matching row ends up with the
                ' item-specific value.
                If RetrieveSalesPickingInfoForStockUpdated(_confirmInfo, dsSPmovement, sqlconn) = False Then
                    blnResult = False
                    GoTo TheEnd
                End If

                If RetrieveItemSpecificInfoForByTxnNo(_confirmInfo, dsSPmovement, sqlconn) = False Then
                    blnResult = False
                    GoTo TheEnd
                End If


                Dim _InsertReceiveInfo As New OUTConfirmInfo
                Dim _InsertReceiveResult As New OUTConfirmResult

                _InsertReceiveInfo.strUser = f.Signature.UserID
                _InsertReceiveInfo.dsAddInfo = dsSPmovement
                _InsertReceiveInfo.dsRetrieveList = dsResult
                _InsertReceiveInfo.dsAdvancedSearchInfo = dsAdvancedSearch
                _InsertReceiveInfo.intCompanyID = _confirmInfo.intCompanyID
                _InsertReceiveInfo.intAllowedDecimal = f.AllowDecimal
                _InsertReceiveInfo.strTxnType = cV8pjxMN6(2701422)



                Dim clsSR As New clsOUT
                _InsertReceiveResult = clsSR.InsertOUTTransaction(_InsertReceiveInfo, sqlconn)


                ' A Nothing result counts as success, and only a negative intRet fails the method.
                If Not _InsertReceiveResult Is Nothing Then
                    If _InsertReceiveResult.intRet < 0 Then
                        blnResult = False
                        GoTo TheEnd
                    End If
                End If

                clsSR = Nothing



            End If


        Catch ex As SqlClient.SqlException
            ' Only a SqlException is turned into False. Other exceptions reach the caller.
            blnResult = False
        End Try

TheEnd:
        Return blnResult
    End Function

#End Region

End Class

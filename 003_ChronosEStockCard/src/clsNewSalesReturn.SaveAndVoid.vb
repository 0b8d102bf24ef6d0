' Saves a sales return, voids it, and applies its confirmation to the linked invoice and to the
' return record, all through the shared dbConnSetting connection. Save and VoidTxn open the
' connection themselves, wrap their work in a transaction issued as plain T-SQL command text, and
' close the connection in Finally. UpdateReturnAmountIntoInvoice and UpdateSalesReturnTxnTable
' only borrow the connection, so it must be open before they are called. Return status lives in
' REV_REL_MASTER.strStatus: VoidTxn writes 'V', UpdateSalesReturnTxnTable writes 'C', and the
' invoice queries skip rows whose Status is 'V'.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesReturn

    ''' <summary>
    ''' Shared by every method here; the two Update methods never call OpenDB, so they rely on its
    ''' connection already being open.
    ''' </summary>
    Private dbConnSetting As DBsetting

#Region "Save Function"
    ''' <summary>
    ''' Runs five save steps in a fixed order inside one transaction: master, master revision,
    ''' detail, attachments, then sales relations. The first step that returns False rolls back
    ''' everything written so far, and the method returns False. An exception also leads to rollback
    ''' and False through the Catch. Because Return True sits inside Try, Finally still closes the
    ''' connection after a successful commit.
    ''' </summary>
    Public Function Save() As Boolean
        Dim blnResult As Boolean = True
        Dim strSQL As StringBuilder = New StringBuilder
        Dim command As SqlCommand


        ' A company ID of 0 is rejected before any connection is opened, so nothing is written.
        If Me._MasterRow.intCompanyID = 0 Then
            Return False
        End If

        command = New SqlCommand
        Try

            dbConnSetting.OpenDB()
            command.Connection = dbConnSetting.DBConnection
            ' The transaction is started as T-SQL on the connection rather than through
            ' SqlTransaction. Each step handed dbConnSetting therefore runs inside it as long as
            ' it uses that same connection.
            command.CommandText = "BEGIN TRAN"
            command.ExecuteNonQuery()

            If Not Me.SaveMaster(dbConnSetting) Then
                command.CommandText = "ROLLBACK TRAN"
                command.ExecuteNonQuery()
                dbConnSetting.CloseDB()
                Return False
            End If
            If Not Me.SaveMasterRev(dbConnSetting) Then
                command.CommandText = "ROLLBACK TRAN"
                command.ExecuteNonQuery()
                dbConnSetting.CloseDB()
                Return False
            End If
            If Not Me.SaveRevRelDetail(dbConnSetting) Then
                command.CommandText = "ROLLBACK TRAN"
                command.ExecuteNonQuery()
                dbConnSetting.CloseDB()
                Return False
            End If
            If Not Me.SaveAttachment(dbConnSetting) Then
                command.CommandText = "ROLLBACK TRAN"
                command.ExecuteNonQuery()
                dbConnSetting.CloseDB()
                Return False
            End If

            If Not Me.SaveSalesRelations(dbConnSetting) Then
                command.CommandText = "ROLLBACK TRAN"
                command.ExecuteNonQuery()
                dbConnSetting.CloseDB()
                Return False
            End If

            command.CommandText = "COMMIT TRAN"
            command.ExecuteNonQuery()
            dbConnSetting.CloseDB()
            Return True
        Catch ex As Exception
            blnResult = False
            command.CommandText = "ROLLBACK TRAN"
            command.ExecuteNonQuery()
        Finally
            dbConnSetting.CloseDB()
        End Try

        Return blnResult
    End Function


#End Region

    ''' <summary>
    ''' Marks a return as voided by setting strStatus to 'V' for the given intRevTxnNo. It returns
    ''' True only when every statement runs without an exception.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim command As SqlCommand = Nothing
        Dim strSQL As StringBuilder = Nothing

        VoidTxn = False
        Try
            command = New SqlCommand
            strSQL = New StringBuilder

            ' Only type "SRET" builds a statement. For any other type the command text stays
            ' empty, ExecuteNonQuery throws, the Catch rolls back, and the method returns False.
            Select Case _voidInfo.strType
                Case "SRET"
                    strSQL.Append("UPDATE REV_REL_MASTER ")
                    strSQL.Append("SET strStatus = 'V' ")
                    strSQL.Append(" ")
                    strSQL.Append("WHERE intRevTxnNo = " & _voidInfo.intRevTxnNo & " ")
            End Select

            dbConnSetting.OpenDB()
            command.Connection = dbConnSetting.DBConnection
            command.CommandText = "BEGIN TRAN"
            command.ExecuteNonQuery()
            command.CommandText = strSQL.ToString
            Dim intResult As Integer = command.ExecuteNonQuery
            ' For an UPDATE, ExecuteNonQuery returns the affected row count. A void that matches
            ' no row therefore yields 0 and still reaches COMMIT with a True result.
            If intResult = -1 Then
                command.CommandText = "ROLLBACK"
                command.ExecuteNonQuery()
            End If
            command.CommandText = "COMMIT"
            command.ExecuteNonQuery()
            VoidTxn = True
        Catch ex As Exception
            command.CommandText = "ROLLBACK"
            command.ExecuteNonQuery()
            strSQL = Nothing
            command.Dispose()
        Finally
            dbConnSetting.CloseDB()
        End Try


    End Function

    ''' <summary>
    ''' Adds tax amounts onto the non-voided invoice whose sono matches, in CashSales_MASTER or
    ''' Sales_MASTER depending on SalesOrderOrCashSales. Each tax column is first read with IsNull,
    ''' so a null becomes 0, and that value is then added back onto the same column by the UPDATE.
    ''' For example, a curTaxAmount of 12.50 ends as 25.00. Only SqlException is caught; any other
    ''' exception reaches the caller.
    ''' </summary>
    Public Function UpdateReturnAmountIntoInvoice(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Dim blnResult As Boolean = True


        Dim strInsertInv As String
        Try

            Dim command1 As New SqlCommand
            command1.Connection = Me.dbConnSetting.DBConnection
            Dim strSQL As New StringBuilder

            strInsertInv = _ConfirmInfo.sono

            ' Any value other than exactly "CashSales", including Nothing, takes the Sales_MASTER
            ' branch.
            If _ConfirmInfo.SalesOrderOrCashSales = "CashSales" Then
                command1.Parameters.Clear()
                command1.Parameters.AddWithValue("@sono", _ConfirmInfo.sono)
                command1.Parameters.AddWithValue("@intCompanyID", _ConfirmInfo.intCompanyID)
                command1.CommandText = "SELECT IsNull(curTaxAmount,0) FROM CashSales_MASTER WHERE sono = @sono AND intCompanyID = @intCompanyID AND Status<>'V'"
                Dim dblTaxForeignAmount As Double = Common.GetDouble(command1.ExecuteScalar)
                command1.CommandText = "SELECT IsNull(curTaxAmountBaseCurrency,0) FROM CashSales_MASTER WHERE sono = @sono AND intCompanyID = @intCompanyID AND Status<>'V'"
                Dim dblTaxAmount As Double = Common.GetDouble(command1.ExecuteScalar)

                Dim da As New DataSet
                command1.CommandText = "SELECT * FROM CashSales_MASTER WHERE sono = " & SqlFormat.QuoteText(_ConfirmInfo.sono) & " AND intCompanyID = " & _ConfirmInfo.intCompanyID & " AND Status<>'V'"
                da.Tables.Add()
                da.Tables(0).Load(command1.ExecuteReader)
                command1.ExecuteReader.Close()

                For Each row As DataRow In da.Tables(0).Rows
                    ' Rows freshly loaded by DataTable.Load are in the Unchanged state, so this
                    ' check does not skip any of them.
                    If row.RowState <> DataRowState.Deleted Then
                        command1.CommandText = "UPDATE CashSales_MASTER SET curTaxAmount = curTaxAmount + @curTaxAmount,curTaxAmountBaseCurrency = curTaxAmountBaseCurrency + @curTaxAmountBaseCurrency  WHERE sono = @sono  AND intCompanyID = @intCompanyID AND Status<>'V'"
                        command1.Parameters.Clear()
                        command1.Parameters.AddWithValue("@sono", row.Item("sono"))
                        command1.Parameters.AddWithValue("@intCompanyID", _ConfirmInfo.intCompanyID)
                        command1.Parameters.Add("@curTaxAmount", SqlDbType.Float).Value = dblTaxForeignAmount
                        command1.Parameters.Add("@curTaxAmountBaseCurrency", SqlDbType.Float).Value = dblTaxAmount
                        Dim intResult As Integer = command1.ExecuteNonQuery()
                        ' If the update changes more or fewer than one row, the method shows a
                        ' message box and returns False at once. Updates already made earlier in
                        ' this call are not undone here.
                        If intResult <> 1 Then
                            MsgBox("Fail while updating info.")
                            UpdateReturnAmountIntoInvoice = False
                            Exit Function
                        End If
                    End If
                Next


            Else

                command1.Parameters.Clear()
                command1.Parameters.AddWithValue("@sono", _ConfirmInfo.sono)
                command1.Parameters.AddWithValue("@intCompanyID", _ConfirmInfo.intCompanyID)
                command1.CommandText = "SELECT IsNull(curTaxAmount,0) FROM Sales_MASTER WHERE sono = @sono AND intCompanyID = @intCompanyID AND Status<>'V'"
                Dim dblTaxForeignAmount As Double = Common.GetDouble(command1.ExecuteScalar)
                command1.CommandText = "SELECT IsNull(curTaxAmountBaseCurrency,0) FROM Sales_MASTER WHERE sono = @sono AND intCompanyID = @intCompanyID AND Status<>'V'"
                Dim dblTaxAmount As Double = Common.GetDouble(command1.ExecuteScalar)
                ' As in the cash-sale branch, this UPDATE filters on intCompanyID; it must change
                ' exactly one row, or the method returns False.
                command1.CommandText = "UPDATE Sales_MASTER SET curTaxAmount = curTaxAmount + @curTaxAmount,curTaxAmountBaseCurrency = curTaxAmountBaseCurrency + @curTaxAmountBaseCurrency  WHERE sono = " & SqlFormat.QuoteText(_ConfirmInfo.sono) & " AND intCompanyID = " & _ConfirmInfo.intCompanyID & " AND Status<>'V'"
                command1.Parameters.Clear()
                command1.Parameters.Add("@curTaxAmount", SqlDbType.Float).Value = dblTaxForeignAmount
                command1.Parameters.Add("@curTaxAmountBaseCurrency", SqlDbType.Float).Value = dblTaxAmount
                Dim intResult As Integer = command1.ExecuteNonQuery()
                If intResult <> 1 Then
                    MsgBox("Fail while updating info.")
                    UpdateReturnAmountIntoInvoice = False
                    Exit Function
                End If
            End If

            blnResult = True

            'End Modification.
        Catch SqlExp As SqlException
            MsgBox(SqlExp.Message)
            blnResult = False
        End Try

        UpdateReturnAmountIntoInvoice = blnResult
    End Function


    ''' <summary>
    ''' Sets the return's REV_REL_MASTER status to 'C' for intRevTxnNo on the already-open shared
    ''' connection. As in VoidTxn, an update that matches no row returns 0 rather than -1, so a
    ''' missing intRevTxnNo does not make the method return False. Exceptions other than
    ''' SqlException are not caught and reach the caller.
    ''' </summary>
    Public Function UpdateSalesReturnTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Dim blnResult As Boolean = True
        Dim command As SqlCommand

        Try
            command = New SqlCommand
            command.Connection = Me.dbConnSetting.DBConnection
            Dim intLineCount As Integer
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE REV_REL_MASTER ")
            strSQL.Append("SET strStatus = 'C' ")
            strSQL.Append("WHERE intRevTxnNo = " & _ConfirmInfo.intRevTxnNo & " ")

            command.CommandText = strSQL.ToString
            intLineCount = command.ExecuteNonQuery
            If intLineCount = -1 Then
                blnResult = False
            End If

        Catch SqlExp As SqlException
            MsgBox(SqlExp.Message)
            blnResult = False
        End Try
        Return blnResult
    End Function

End Class

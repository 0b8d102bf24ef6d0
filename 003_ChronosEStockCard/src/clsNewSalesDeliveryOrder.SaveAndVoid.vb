' Saves a sales delivery order revision inside one database transaction, and can void an order.
' Save opens the shared _dbset connection and issues BEGIN TRANSACTION as plain SQL. It then calls
' SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment and SaveSalesRelations in that order
' on the same connection, rolls back as soon as one returns False, and commits only when all five
' succeed. The helpers use the connection of the DBsetting they are given without opening it, and
' several report a SqlException by a message box and a False result instead of rethrowing. VoidTxn
' and RemoveTxnAttachment open and close the connection themselves, and they mark rows with 'D'
' instead of deleting them.
Imports System.Text
Imports System.Data.SqlClient
Partial Public Class clsNewSalesDeliveryOrder
    ''' <summary>
    ''' Replaces all detail lines of the current revision: it deletes the existing rows for
    ''' intRevTxnNo, then inserts one row per entry of RevDetailRows. It returns False when
    ''' the revision number is -1 or the list is empty, which makes Save roll back, so a saved
    ''' revision always has at least one line.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        ' blnResult stays True unless a guard, a -1 row count or a SqlException clears it.
        Dim blnResult As Boolean = True
        Try
            Dim varSQL As New StringBuilder
            Dim comm As New SqlCommand
            ' Exit Function returns the function's implicit return value, which is never assigned
            ' here, so the caller gets False whatever blnResult holds. Save then rolls back.
            If _MasterTable.intRevTxnNo = -1 Or RevDetailRows.Count = 0 Then
                blnResult = False
                Exit Function
            End If
            If RevDetailRows.Count = 0 Then
                blnResult = False
                Exit Function
            End If
            comm.Connection = dbset.DBConnection
            ' Deleting first lets the loop insert the whole current list, so lines removed in
            ' memory disappear and a second save of the same revision does not duplicate lines.
            ' The revision number is an Integer concatenated into the text.
            comm.CommandText = "DELETE FROM PUR_SDR_B_TXNRELPARTY WHERE sdrr_revision_no=" & _MasterTable.intRevTxnNo & ";"
            comm.ExecuteNonQuery()
            ' The parameters are declared once, before the loop, and only their values change for
            ' each row, so one command and connection serve every insert.
            comm.Parameters.Add("@sdrr_index", SqlDbType.Int)
            comm.Parameters.Add("@sdrr_revision_no", SqlDbType.Int)
            comm.Parameters.Add("@prd_product_id", SqlDbType.NVarChar).Value = String.Empty
            ' This value is never set in the loop, so every inserted row gets an empty string in
            ' this column.
            comm.Parameters.Add("@sdrr_nw_product_batchno", SqlDbType.NVarChar).Value = String.Empty
            comm.Parameters.Add("@sdrr_nw_product_more_desc", SqlDbType.NText).Value = String.Empty
            comm.Parameters.Add("@sdrr_product_qty", SqlDbType.Float)
            comm.Parameters.Add("@sdrr_product_uom", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_sn", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_bn", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_ln", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_pct", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_ed", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_col1", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_rev_col1", SqlDbType.Float)
            comm.Parameters.Add("@sdrr_rev_col2", SqlDbType.Float)
            comm.Parameters.Add("@sdrr_rev_col3", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_rev_col4", SqlDbType.NVarChar)
            comm.Parameters.Add("@sdrr_rev_col5", SqlDbType.NVarChar)
            comm.Parameters.Add("@sah_company_id", SqlDbType.Int)
            Dim stdtmp As SalesDeliveryOrderRevRelDetailTable
            For Each stdtmp In RevDetailRows
                comm.CommandText = "INSERT INTO PUR_SDR_B_TXNRELPARTY (sah_company_id,sdrr_revision_no,prd_product_id," _
                        & "sdrr_nw_product_batchno,sdrr_nw_product_more_desc,sdrr_product_qty,sdrr_product_uom,sdrr_sn,sdrr_bn,sdrr_ln," _
                        & "sdrr_pct,sdrr_ed,sdrr_rev_col1,sdrr_rev_col2,sdrr_rev_col3,sdrr_rev_col4,sdrr_rev_col5,sdrr_index,sdrr_col1) VALUES (@sah_company_id," _
                        & "@sdrr_revision_no,@prd_product_id,@sdrr_nw_product_batchno,@sdrr_nw_product_more_desc,@sdrr_product_qty,@sdrr_product_uom," _
                        & "@sdrr_sn, @sdrr_bn, @sdrr_ln,@sdrr_pct,@sdrr_ed," _
                        & "@sdrr_rev_col1,@sdrr_rev_col2,@sdrr_rev_col3,@sdrr_rev_col4,@sdrr_rev_col5,@sdrr_index,@sdrr_col1);"

                ' The row's own intIdx is stored, not its position in the loop, so gaps or repeats
                ' in intIdx are written as they are.
                comm.Parameters.Item("@sdrr_index").Value = stdtmp.intIdx
                comm.Parameters.Item("@sdrr_revision_no").Value = _MasterTable.intRevTxnNo
                comm.Parameters.Item("@prd_product_id").Value = stdtmp.ItemCode
                comm.Parameters.Item("@sdrr_product_qty").Value = stdtmp.Qty
                comm.Parameters.Item("@sdrr_product_uom").Value = stdtmp.UOM
                comm.Parameters.Item("@sdrr_sn").Value = stdtmp.SerialNo
                comm.Parameters.Item("@sdrr_bn").Value = stdtmp.BatchNo
                comm.Parameters.Item("@sdrr_ln").Value = stdtmp.LotNo
                comm.Parameters.Item("@sdrr_pct").Value = stdtmp.Packing
                ' 01/01/0001 is the value of a Date that was never set, and such a date is written
                ' as NULL. For example, a line with no expiry entered keeps #1/1/0001# and gets
                ' NULL in sdrr_ed, while 2024-05-31 is stored as given.
                If stdtmp.ExpiryDate = CDate("01/01/0001") Then
                    comm.Parameters.Item("@sdrr_ed").Value = DBNull.Value
                Else
                    comm.Parameters.Item("@sdrr_ed").Value = stdtmp.ExpiryDate
                End If
                ' The production date goes to the generic column sdrr_col1 under the same
                ' unset-date rule.
                If stdtmp.ProduceDate = CDate("01/01/0001") Then
                    comm.Parameters.Item("@sdrr_col1").Value = DBNull.Value
                Else
                    comm.Parameters.Item("@sdrr_col1").Value = stdtmp.ProduceDate
                End If
                comm.Parameters.Item("@sdrr_rev_col1").Value = stdtmp.ReserveCol1
                comm.Parameters.Item("@sdrr_rev_col2").Value = stdtmp.ReserveCol2
                comm.Parameters.Item("@sdrr_rev_col3").Value = stdtmp.ReserveCol3
                comm.Parameters.Item("@sdrr_rev_col4").Value = stdtmp.ReserveCol4
                comm.Parameters.Item("@sdrr_rev_col5").Value = stdtmp.ReserveCol5
                ' Company and revision come from the master record, so every line of one save
                ' carries the same values.
                comm.Parameters.Item("@sah_company_id").Value = _MasterTable.intCompanyID
                comm.Parameters.Item("@sdrr_nw_product_more_desc").Value = stdtmp.MoreDesc

                Dim intDone As Integer = comm.ExecuteNonQuery

                ' For an INSERT, ExecuteNonQuery returns the affected row count, and -1 only when
                ' no count is reported. Returning here leaves earlier inserts in place until Save
                ' rolls back.
                If intDone = -1 Then
                    blnResult = False
                    Return blnResult
                End If
            Next

        Catch ex As SqlException
            ' The message box is modal, so the transaction stays open until the user closes it and
            ' Save issues the rollback.
            blnResult = False
            MsgBox(ex.Message)
        End Try
        Return blnResult
    End Function
    ''' <summary>
    ''' Records the link from the source document to this order. It is skipped, returning True, when
    ''' the source is already converted, FromRevNo is -1 or FromTxnNo is empty. After the insert,
    ''' _FromConvertToInfo is marked as converted, so a later save of the same object does not add a
    ''' second link.
    ''' </summary>
    Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean
        ' True also covers the skipped cases, so an order with no source document still saves.
        Dim blnResult As Boolean = True
        Try

            Dim comm As New SqlCommand
            If Not _FromConvertToInfo.AlreadyConvert Then
                If Not _FromConvertToInfo.FromRevNo = -1 Then
                    If Not _FromConvertToInfo.FromTxnNo = "" Then
                        ' No column list is given, so the fourteen values must follow the table's
                        ' column order. The last five are filled with NULL.
                        comm.CommandText = "INSERT INTO PUR_SDR_RELATION_B VALUES(@FromSONO,@FromTxnNo,@FromRevNo,@FromType," _
                         & "@ToTxnNo,@ToRevNo,@ToType,@UserID,@CompanyID,NULL,NULL,NULL,NULL,NULL);"
                        comm.Connection = dbset.DBConnection
                        comm.Parameters.Clear()
                        comm.Parameters.Add("@FromSONO", SqlDbType.NVarChar).Value = _FromConvertToInfo.StrSONO
                        comm.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = _FromConvertToInfo.FromTxnNo
                        comm.Parameters.Add("@FromRevNo", SqlDbType.Int).Value = _FromConvertToInfo.FromRevNo
                        comm.Parameters.Add("@FromType", SqlDbType.NVarChar).Value = _FromConvertToInfo.FromType
                        comm.Parameters.Add("@ToTxnNo", SqlDbType.NVarChar).Value = _MasterTable.strTxnNo
                        comm.Parameters.Add("@ToRevNo", SqlDbType.Int).Value = _MasterTable.intRevTxnNo
                        comm.Parameters.Add("@ToType", SqlDbType.NVarChar).Value = _FromConvertToInfo.ToType
                        comm.Parameters.Add("@UserID", SqlDbType.NVarChar).Value = clsMisc.UserID
                        comm.Parameters.Add("@CompanyID", SqlDbType.Int).Value = _MasterTable.intCompanyID
                        Dim intDone As Integer = comm.ExecuteNonQuery
                        If intDone = -1 Then
                            blnResult = False
                        End If
                        ' These flags are set only after the insert ran without a SqlException, so
                        ' a failed insert leaves them unchanged and the next Save tries the link
                        ' again.
                        _FromConvertToInfo.AlreadyConvert = True
                        _FromConvertToInfo.ToType = FromConvertToInfo.ToType
                        _FromConvertToInfo.ToTxnNo = _MasterTable.strTxnNo
                        _FromConvertToInfo.ToRevNo = _MasterTable.intRevTxnNo
                        ' Because blnResult is set to True here, a -1 count from the insert does
                        ' not fail the save. Only a SqlException returns False.
                        blnResult = True
                    End If
                End If
            End If
        Catch ex As SqlException
            blnResult = False
            MsgBox(ex.Message)
        End Try
        Return blnResult
    End Function
    ''' <summary>
    ''' Runs the given SQL text on dbset's connection, which must already be open, and returns the
    ''' first column of the first row. It returns Nothing when the query yields no rows, or after
    ''' the message box for a SqlException.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim obj As Object = Nothing
        Try
            Dim comm As New SqlCommand
            comm.Connection = dbset.DBConnection
            comm.CommandText = sqlstring
            obj = comm.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' Stamps each attachment link marked in attachmentTab with the current revision, the user and
    ''' the time. A missing or empty table returns True, so Save goes on.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim blnResult As Boolean = True
        If attachmentTab Is Nothing OrElse attachmentTab.Rows.Count = 0 Then
            Return True
        End If
        Try
            Dim comm As New SqlCommand
            Dim drEach As DataRow
            For Each drEach In attachmentTab.Rows
                ' Deleted rows are skipped because reading Item on a deleted DataRow throws.
                If Not drEach.RowState = DataRowState.Deleted Then
                    ' Only the exact value "X" in chk selects a row. An empty cell or DBNull gives
                    ' "" and leaves the link untouched.
                    If drEach.Item("chk").ToString.Equals("X") Then
                        comm.Connection = dbset.DBConnection
                        comm.CommandText = "UPDATE ARM_ATTACHMENT_TXN_LINK SET sahh_revision_no=@sahh_revision_no," _
                                            & "sahh_approve_user_id=@sahh_approve_user_id,sahh_approve_datetime=GETDATE() where sahh_id=@sahh_id"
                        comm.Parameters.Clear()
                        ' A non-numeric id makes CLng throw InvalidCastException. This Catch does
                        ' not handle that, so it reaches Save's general Catch, which rolls back.
                        comm.Parameters.Add("@sahh_id", SqlDbType.BigInt).Value = CLng(drEach.Item("id").ToString)
                        comm.Parameters.Add("@sahh_revision_no", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                        comm.Parameters.Add("@sahh_approve_user_id", SqlDbType.NVarChar).Value = clsMisc.UserID
                        comm.Parameters.Add("@sahd_link_module_id", SqlDbType.NVarChar).Value = drEach.Item("module").ToString
                        comm.Parameters.Add("@sahd_link_txn_no", SqlDbType.NVarChar).Value = drEach.Item("txnno").ToString
                        Dim intDone As Integer = comm.ExecuteNonQuery
                        ' An UPDATE that matches no sahh_id returns 0, not -1, and counts as
                        ' success. Exit Function here returns the unassigned implicit value,
                        ' False.
                        If intDone = -1 Then
                            blnResult = False
                            Exit Function
                        End If
                        ' Master_Rev is set only after the row's UPDATE ran. Rows already stamped
                        ' keep the new value in the DataTable even if Save later rolls back.
                        drEach.Item("Master_Rev") = MasterRow.intRevTxnNo
                    End If
                End If
            Next
        Catch ex As SqlException
            ' This Catch shows no message, unlike the other helpers.
            blnResult = False
        End Try
        Return blnResult
    End Function
    ''' <summary>
    ''' Marks one attachment link as deleted with Flag 'D'. It opens and closes _dbset itself, so
    ''' the change is outside Save's transaction and takes effect at once.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim bln_Result As Boolean = True
        Try
            Dim sqlCmd As New SqlCommand
            sqlCmd.CommandText = "UPDATE ARM_ATTACHMENT_TXN_LINK SET Flag = 'D' WHERE sahh_id=" & _AttachInfo.intAttachID & ""
            _dbset.OpenDB()
            sqlCmd.Connection = _dbset.DBConnection
            Dim int_done As Integer = sqlCmd.ExecuteNonQuery
            If int_done = -1 Then
                bln_Result = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            bln_Result = False
        Finally
            ' The connection is closed on success and on failure.
            _dbset.CloseDB()
        End Try
        Return bln_Result
    End Function
    Public Function Save() As Boolean
        Dim bln_result As Boolean = True
        Dim sqlstr As New StringBuilder
        ' A zero company id stops the save before any connection is opened.
        If _MasterTable.intCompanyID = 0 Then
            Return False
        End If
        Dim comm As New SqlCommand
        Try
            _dbset.OpenDB()
            comm.Connection = _dbset.DBConnection
            ' The transaction is begun with plain SQL on the connection, so every command any
            ' helper runs on this same connection belongs to it until COMMIT or ROLLBACK runs
            ' here.
            comm.CommandText = "BEGIN TRANSACTION"
            comm.ExecuteNonQuery()
            ' The detail, attachment and relation steps read intRevTxnNo from _MasterTable, and
            ' the relation step also reads strTxnNo. That is why they run after the master and
            ' revision steps.
            If Not SaveMaster(_dbset) Then
                comm.CommandText = "ROLLBACK TRANSACTION"
                comm.ExecuteNonQuery()
                _dbset.CloseDB()
                bln_result = False
                ' Exit Try skips the remaining steps and goes to Finally.
                Exit Try
            End If
            If Not SaveMasterRev(_dbset) Then
                comm.CommandText = "ROLLBACK TRANSACTION"
                comm.ExecuteNonQuery()
                _dbset.CloseDB()
                bln_result = False
                Exit Try
            End If
            If Not SaveRevRelDetail(_dbset) Then
                comm.CommandText = "ROLLBACK TRANSACTION"
                comm.ExecuteNonQuery()
                _dbset.CloseDB()
                bln_result = False
                Exit Try
            End If
            If Not SaveAttachment(_dbset) Then
                comm.CommandText = "ROLLBACK TRANSACTION"
                comm.ExecuteNonQuery()
                _dbset.CloseDB()
                bln_result = False
                Exit Try
            End If
            If Not SaveSalesRelations(_dbset) Then
                comm.CommandText = "ROLLBACK TRANSACTION"
                comm.ExecuteNonQuery()
                _dbset.CloseDB()
                bln_result = False
                Exit Try
            End If
            ' The commit is reached only when all five steps returned True.
            comm.CommandText = "COMMIT TRANSACTION"
            comm.ExecuteNonQuery()
            _dbset.CloseDB()
            bln_result = True
        Catch ex As Exception
            ' Any exception that a helper lets through, not only a SqlException, rolls back here
            ' on the same command.
            bln_result = False
            comm.CommandText = "ROLLBACK TRANSACTION"
            comm.ExecuteNonQuery()
        Finally
            _dbset.CloseDB()
        End Try
        Return bln_result
    End Function
    ''' <summary>
    ''' Voids the whole order that owns the given revision, not just that revision, in one batch
    ''' wrapped in BEGIN TRAN and a following COMMIT.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim sqlcmd As SqlCommand = Nothing
        Dim strBuilder As StringBuilder = Nothing
        VoidTxn = False
        Try
            sqlcmd = New SqlCommand
            strBuilder = New StringBuilder
            ' Only "SalesDeliveryOrder" (the screen's type) builds statements. Any other strType
            ' leaves the batch empty.
            Select Case _voidInfo.strType
                Case "SalesDeliveryOrder"
                    ' the transaction the COMMIT below ends
                    strBuilder.Append("BEGIN TRAN ")
                    ' This subquery finds the order number of the given revision. For example, if
                    ' revision 57 belongs to an order with revisions 55, 56 and 57, all three
                    ' revision rows, their history and the order row get Flag 'D'.
                    Dim strSdrNo As String = "(SELECT sdra_no FROM PUR_SDR_REV WHERE sdra_revision_no=" & _voidInfo.intRevTxnNo & ")"
                    strBuilder.Append("UPDATE PUR_SDR_REVISIONHISTORY SET Flag='D' from   PUR_SDR_REVISIONHISTORY WHERE sdra_no IN " & strSdrNo & " AND sdra_revision_no in(SELECT sdra_revision_no FROM PUR_SDR_REV WHERE sdra_no IN " & strSdrNo & ");")
                    strBuilder.Append("UPDATE PUR_SDR_REV SET Flag='D' WHERE sdra_no IN " & strSdrNo & ";")
                    strBuilder.Append("UPDATE PUR_SDR_B SET Flag='D' WHERE sdra_no IN " & strSdrNo & ";")
                    ' Attachment links are marked only for the given revision, 57 in the example,
                    ' not for the order's other revisions.
                    strBuilder.Append("update ARM_ATTACHMENT_TXN_LINK set sahh_status='D' where sahh_revision_no=" & _voidInfo.intRevTxnNo & ";")
            End Select
            _dbset.OpenDB()
            sqlcmd.Connection = _dbset.DBConnection
            sqlcmd.CommandText = strBuilder.ToString
            Dim intDone As Integer = sqlcmd.ExecuteNonQuery
            ' A -1 count rolls back the transaction the batch opened, and the function keeps the
            ' False result set at the start.
            If intDone = -1 Then
                sqlcmd.CommandText = "ROLLBACK Tran"
                sqlcmd.ExecuteNonQuery()
                Exit Try
            End If
            sqlcmd.CommandText = "COMMIT TRANSACTION"
            sqlcmd.ExecuteNonQuery()
            ' Assigning to the function name sets its return value. True is set only after the
            ' commit.
            VoidTxn = True
        Catch ex As Exception
            ' Rolls back on any exception before the command is disposed, then Finally closes the
            ' connection.
            sqlcmd.CommandText = "ROLLBACK Tran"
            sqlcmd.ExecuteNonQuery()
            strBuilder = Nothing
            sqlcmd.Dispose()
        Finally
            _dbset.CloseDB()
        End Try
    End Function
    ''' <summary>
    ''' Uses _dbset.DBConnection without opening it, so the caller must have opened it. The
    ''' running-number update and the two inserts go as one batch. The result is False on a
    ''' SqlException or a -1 count.
    ''' </summary>
    Public Function UpdateDeliveryOrderTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Dim bln_Result As Boolean = True
        Try
            Dim sqlCmd As New SqlCommand
            sqlCmd.Connection = _dbset.DBConnection
            Dim intdone As Integer
            Dim strBuilder As New StringBuilder
            strBuilder.Append("UPDATE PUR_SDR_runningNO SET runningnumber = runningnumber + 1 where prefix = 'SDR'")
            strBuilder.Append("INSERT PUR_SDR(sdra_no, sdra_datetime,sdra_update_datetime,sdra_company_id)")
            ' The revision number is concatenated into the statement text.
            strBuilder.Append("INSERT PUR_SDR_REV(sdra_no,sdra_revision_no,sdra_attn_cp_id, sdra_attn_cp_name," _
                & "sdra_attn_to,sdra_attn_to_desc,sdra_dt_formv,sdra_dt_tov," _
                & "sdra_contact_person,sdra_contact_person_title,sdra_contact_person_phone," _
                & "sdra_contact_person_fax,sdra_contact_person_email,sdra_contact_person_post_remark," _
                & "sdra_activity_code,sdra_activity_desc,sdra_referenceno,sdra_productid,sdra_projectid,sdra_projectname," _
                & "sdra_procode,sdra_PROdesc,sdra_department,sdra_comment,sdra_location,sdra_transport_condition," _
                & "sdra_remark_2,sdra_prepare_user_id,sdra_prepare_user_name,sdra_approve_user_id,sdra_approve_user_name," _
                & "sdra_approve_datetime, sah_company_id,sah_update_user_id,sdra_code,sdra_update_datetime,Flag,SoID,POID,IssueDate)" _
                & "VALUES(SELECT runningnumber from ARS_runningnumber WHERE prefix = 'SDR'," & _ConfirmInfo.intRevTxnNo & ")")
            sqlCmd.CommandText = strBuilder.ToString
            intdone = sqlCmd.ExecuteNonQuery
            If intdone = -1 Then
                bln_Result = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            bln_Result = False
        End Try
        Return bln_Result
    End Function
End Class

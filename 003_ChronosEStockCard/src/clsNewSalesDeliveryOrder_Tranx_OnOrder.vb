' Subtracts delivered quantities from the Bal_to_Deliver balances of one sales delivery order
' transaction, keyed by its rev_txn_no. Both public methods first read the transaction's
' tForSalesDO rows and choose a path based on whether any exist. The first method applies every
' row of tForSalesDO_Seq itself and passes each sequence quantity to
' UpdateDeliveryQtyToSalesOrder. The second looks up the transaction's relation codes through
' GetSalesRelationsFromType and hands each item to UpdatePicking, using a dispatch note, prepared
' pick list or sales order source. Each call runs all its queries through one command and one data
' adapter on dbConnSetting's connection, which must be assigned first.
Imports System.Data.SqlClient
Imports System.Data


Partial Public Class clsNewSalesDeliveryOrder
    ''' <summary>
    ''' Supplies the connection for both update methods and is passed on to
    ''' UpdateDeliveryQtyToSalesOrder and GetSalesRelationsFromType.
    ''' </summary>
    Dim dbConnSetting As DBsetting

    ''' <summary>
    ''' Only intRevTxnNo and intCompanyID of _ConfirmInfo are read here. Returns False on a negative
    ''' update count, on a False from UpdateDeliveryQtyToSalesOrder, or on a SqlException, and True
    ''' otherwise, including when there is nothing to update.
    ''' </summary>
    Public Function UpdateBalToDeliveryToPicking(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Try
            Using cmd As New SqlClient.SqlCommand
                cmd.Connection = dbConnSetting.DBConnection
                Dim code As String = ""

                Dim intID As Integer = -1
                Dim dst As DataSet
                Dim dst2 As DataSet

                Dim dsFinalCheck As DataSet
                dst = New DataSet
                dsFinalCheck = New DataSet
                ' rev_txn_no is an integer and is concatenated unquoted. The same command text is
                ' overwritten by each later query and update.
                cmd.CommandText = "select * from tForSalesDO  WHERE rev_txn_no = " & _ConfirmInfo.intRevTxnNo & " "
                Dim da As New SqlClient.SqlDataAdapter

                da.SelectCommand = cmd
                da.Fill(dsFinalCheck, "Final_Check")
                ' A missing result counts as success, so the caller sees True with nothing
                ' changed.
                If dsFinalCheck Is Nothing Then Return True
                If Not dsFinalCheck.Tables.Contains("Final_Check") Then Return True

                If dsFinalCheck.Tables("Final_Check").Rows.Count > 0 Then


                    For Each dr1 As DataRow In dsFinalCheck.Tables("Final_Check").Rows
                        If dr1.RowState = DataRowState.Deleted Then
                            Continue For
                        End If
                        'Get Item From tForSalesDO
                        cmd.CommandText = "select item_code,unit_price from tforsaleDO WHERE  code  = '" & esvc.SafeSqlLiteral(dr1!item_code.ToString) & "'"
                        ' The adapter always points at the same command object, so each Fill runs
                        ' whatever CommandText was set just before it.
                        da.SelectCommand = cmd
                        ' dst is created again for each row, so "Items" holds only this row's
                        ' matches.
                        dst = New DataSet
                        da.Fill(dst, "Items")
                        If dst Is Nothing Then Return True
                        If Not dst.Tables.Contains("Items") Then Return True

                        If dst.Tables("Items").Rows.Count > 0 Then
                            For Each dr As DataRow In dst.Tables("Items").Rows
                                If dr.RowState = DataRowState.Deleted Then Continue For
                                'Check if the qty is already updated in Qty 
                                dst2 = New DataSet
                                ' The sequence query filters only by rev_txn_no, not by item.
                                ' Every sequence row of the transaction is therefore tried against
                                ' each matched item row, and the same rows are re-read for each
                                ' one.
                                cmd.CommandText = "select * from tForSalesDO_Seq  where rev_txn_no = " & _ConfirmInfo.intRevTxnNo & " "
                                da.SelectCommand = cmd
                                da.Fill(dst2, "SEQ")
                                If Not dst2 Is Nothing Then
                                    If dst2.Tables.Contains("SEQ") Then
                                        For Each dr2 As DataRow In dst2.Tables("SEQ").Rows
                                            If dr2.RowState = DataRowState.Deleted Then Continue For
                                            'Update Bal_to_Deliver
                                            cmd.CommandText = _
                                            "UPDATE tForSalesDO SET " & _
                                            "Bal_to_Deliver= Bal_to_Deliver - @Bal_to_Deliver " & _
                                            "WHERE item_code  = '" & esvc.SafeSqlLiteral(dr!Item_Code.ToString) & "' AND rev_txn_no =  " & _ConfirmInfo.intRevTxnNo & _
                                            " AND SequenceNo = " & dr2!SequenceNo.ToString & " "
                                            ' The command is reused on every pass, so without
                                            ' Clear a second Add of @Bal_to_Deliver would give a
                                            ' duplicate parameter and the update would fail.
                                            cmd.Parameters.Clear()
                                            ' Example: a sequence row with SequenceNo 2 and
                                            ' qty_delivery 3 turns a Bal_to_Deliver of 10 into 7,
                                            ' but only on the row whose item_code and SequenceNo
                                            ' both match. Other rows are left as they are.
                                            cmd.Parameters.Add("@Bal_to_Deliver", SqlDbType.Float).Value = dr2!qty_delivery.ToString
                                            Dim intUpdatedRows As Integer = cmd.ExecuteNonQuery()
                                            ' An UPDATE that matches no row returns 0 and does not
                                            ' stop the loop; only a negative count does.
                                            ' UpdateDeliveryQtyToSalesOrder is then called with
                                            ' the sequence row's own item code and quantity, and a
                                            ' False from it ends the whole method.
                                            If intUpdatedRows < 0 Then Return False

                                            'Update Delivery Order
                                            If Not UpdateDeliveryQtyToSalesOrder(dbConnSetting, _ConfirmInfo, CInt(dr2.Item("SequenceNo")), dr2!item_code.ToString(), CDbl(dr2!qty_delivery), _ConfirmInfo.intCompanyID, dr1!Item_Code.ToString, False) Then Return False
                                        Next
                                    End If
                                End If
                            Next
                        Else
                            ' When the item query finds nothing, no balance is reduced. Each
                            ' sequence row is still passed to UpdateDeliveryQtyToSalesOrder, with
                            ' this tForSalesDO row's item code as the last item argument.
                            Dim dsSeqCheck As DataSet = New DataSet
                            cmd.CommandText = "select * from tForSalesDO_Seq  where rev_txn_no = " & _ConfirmInfo.intRevTxnNo & " "
                            da.SelectCommand = cmd
                            da.Fill(dsSeqCheck, "SEQ")
                            If Not dsSeqCheck Is Nothing Then
                                If dsSeqCheck.Tables.Contains("SEQ") Then
                                    For Each drSeq As DataRow In dsSeqCheck.Tables("SEQ").Rows
                                        If drSeq.RowState = DataRowState.Deleted Then Continue For
                                        'Update Delivery Order
                                        If Not UpdateDeliveryQtyToSalesOrder(dbConnSetting, _ConfirmInfo, CInt(drSeq.Item("SequenceNo")), drSeq!item_code.ToString(), CDbl(drSeq!qty_delivery), _ConfirmInfo.intCompanyID, dr1!Item_Code.ToString, False) Then Return False
                                    Next
                                End If
                            End If
                        End If
                    Next
                    ' Reached after every tForSalesDO row has been handled with no failure.
                    Return True
                Else

                    cmd.CommandText = String.Empty
                    ' Runs only when the first query returned no rows for this rev_txn_no. The
                    ' result is stored under the table name "Picking".
                    cmd.CommandText = "select * from tForsalesdo  where rev_txn_no = " & _ConfirmInfo.intRevTxnNo & ""
                    da.SelectCommand = cmd
                    dsFinalCheck = Nothing
                    dsFinalCheck = New DataSet
                    da.Fill(dsFinalCheck, "Picking")
                    ' For each row, all sequence rows are applied to that row's item code as
                    ' above, but UpdateDeliveryQtyToSalesOrder is not called.
                    For Each dr As DataRow In dsFinalCheck.Tables("Picking").Rows

                        Dim dsSeq As DataSet
                        dsSeq = New DataSet
                        cmd.CommandText = "select * from tForsalesdo_Seq  where rev_txn_no = " & _ConfirmInfo.intRevTxnNo & ""
                        da.SelectCommand = cmd
                        da.Fill(dsSeq, "Seq")
                        If Not dsSeq Is Nothing Then
                            If dsSeq.Tables.Contains("Seq") Then
                                For Each dr1 As DataRow In dsSeq.Tables("Seq").Rows
                                    If dr1.RowState = DataRowState.Deleted Then Continue For
                                    'Update Bal_to_Deliver
                                    cmd.CommandText = _
                                    "UPDATE tForSalesdo SET " & _
                                    "Bal_to_Deliver= Bal_to_Deliver - @Bal_to_Deliver " & _
                                    "WHERE item_code  = '" & esvc.SafeSqlLiteral(dr!Item_Code.ToString) & "' AND rev_txn_no =  " & _ConfirmInfo.intRevTxnNo & _
                                    " AND SequenceNo = " & dr1!SequenceNo.ToString & " "
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add("@Bal_to_Deliver", SqlDbType.Float).Value = dr1!qty_delivery.ToString
                                    Dim intUpdatedRows As Integer = cmd.ExecuteNonQuery()
                                    If intUpdatedRows < 0 Then Return False
                                Next
                            End If
                        End If
                    Next
                End If
            End Using
        Catch ex As SqlException
            ' Only SqlException is caught. The message is shown to the user, and any other
            ' exception reaches the caller.
            MsgBox(ex.Message)
            Return False
        End Try

        ' Reached when the no-rows path finishes without a negative update count.
        Return True
    End Function
    ''' <summary>
    ''' Uses the same entry query and no-rows path as UpdateBalToDeliveryToPicking. For existing
    ''' rows, it routes each item to UpdatePicking by relation code instead of updating balances
    ''' directly.
    ''' </summary>
    Public Function UpdateBalToDeliveryToPicking2(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        Try
            Using cmd As New SqlClient.SqlCommand
                cmd.Connection = dbConnSetting.DBConnection
                Dim code As String = ""

                Dim intID As Integer = -1
                Dim dst As DataSet

                Dim dsFinalCheck As DataSet
                dst = New DataSet
                dsFinalCheck = New DataSet
                cmd.CommandText = "select * from tForSalesDO  WHERE rev_txn_no = " & _ConfirmInfo.intRevTxnNo & " "
                Dim da As New SqlClient.SqlDataAdapter

                da.SelectCommand = cmd
                da.Fill(dsFinalCheck, "Final_Check")
                If dsFinalCheck Is Nothing Then Return True
                If Not dsFinalCheck.Tables.Contains("Final_Check") Then Return True

                If dsFinalCheck.Tables("Final_Check").Rows.Count > 0 Then


                    For Each dr1 As DataRow In dsFinalCheck.Tables("Final_Check").Rows
                        If dr1.RowState = DataRowState.Deleted Then
                            Continue For
                        End If
                        ' GetItem From tForSalesDO
                        ' UpdatePicking fills dst; a new one per row keeps earlier rows' picking
                        ' orders out of this row's update.
                        dst = New DataSet
                        ' The relations depend only on rev_txn_no, yet they are fetched again for
                        ' every tForSalesDO row.
                        Dim dsRelations As DataSet = Me.GetSalesRelationsFromType(dbConnSetting, _ConfirmInfo.intRevTxnNo)
                        ' With no relation codes, this row is skipped and the loop moves on.
                        If dsRelations Is Nothing OrElse dsRelations.Tables.Count = 0 OrElse dsRelations.Tables(0).Rows.Count = 0 Then
                        Else
                            ' The table can be read by name because GetSalesRelationsFromType
                            ' renames the first table to "ReportRelations".
                            For Each drR As DataRow In dsRelations.Tables("ReportRelations").Rows
                                Dim strTrxType As String = drR!RelationsCode.ToString()
                                ' Relation codes other than DI, SAP and SO match no case and do
                                ' nothing.
                                Select Case strTrxType
                                    Case "DI"
                                        ' Each case points the shared command at its own source
                                        ' table, filtered by both item code and rev_txn_no.
                                        ' UpdatePicking then works with that command and the
                                        ' shared adapter.
                                        cmd.CommandText = "select item_code,unit_price from tforsale_DispatchNote WHERE  code  = '" & esvc.SafeSqlLiteral(dr1!item_code.ToString) & "' and rev_txn_no =" & _ConfirmInfo.intRevTxnNo
                                        ' The first UpdatePicking call that returns True ends the
                                        ' relation loop for this row. Later relations are then
                                        ' skipped, so the order of the relation rows decides which
                                        ' source is updated; later rows are still processed.
                                        If Me.UpdatePicking(_ConfirmInfo, dr1!item_code.ToString, cmd, dst, da) = True Then
                                            Exit For
                                        End If
                                    Case "SAP"
                                        ' Same pattern for the SAP relation code, reading
                                        ' tforsalePreparedPickList.
                                        cmd.CommandText = "select item_code,unit_price from tforsalePreparedPickList WHERE  code  = '" & esvc.SafeSqlLiteral(dr1!item_code.ToString) & "' and rev_txn_no = " & _ConfirmInfo.intRevTxnNo
                                        If Me.UpdatePicking(_ConfirmInfo, dr1!item_code.ToString, cmd, dst, da) = True Then
                                            Exit For
                                        End If

                                    Case "SO"
                                        ' Same pattern for the SO relation code, reading
                                        ' tforsalesdo.
                                        cmd.CommandText = "select item_code,unit_price from tforsalesdo WHERE  code  = '" & esvc.SafeSqlLiteral(dr1!item_code.ToString) & "' and rev_txn_no = " & _ConfirmInfo.intRevTxnNo
                                        If Me.UpdatePicking(_ConfirmInfo, dr1!item_code.ToString, cmd, dst, da) = True Then
                                            Exit For
                                        End If

                                End Select

                            Next
                        End If
                    Next
                    ' Returns True whether or not any UpdatePicking call succeeded, because its
                    ' False results are not checked.
                    Return True
                Else

                    ' This no-rows path matches the one in UpdateBalToDeliveryToPicking and only
                    ' subtracts sequence quantities.
                    cmd.CommandText = String.Empty
                    cmd.CommandText = "select * from tForsalesdo  where rev_txn_no = " & _ConfirmInfo.intRevTxnNo & ""
                    da.SelectCommand = cmd
                    dsFinalCheck = Nothing
                    dsFinalCheck = New DataSet
                    da.Fill(dsFinalCheck, "Picking")
                    For Each dr As DataRow In dsFinalCheck.Tables("Picking").Rows

                        Dim dsSeq As DataSet
                        dsSeq = New DataSet
                        cmd.CommandText = "select * from tForsalesdo_Seq  where rev_txn_no = " & _ConfirmInfo.intRevTxnNo & ""
                        da.SelectCommand = cmd
                        da.Fill(dsSeq, "Seq")
                        If Not dsSeq Is Nothing Then
                            If dsSeq.Tables.Contains("Seq") Then
                                For Each dr1 As DataRow In dsSeq.Tables("Seq").Rows
                                    If dr1.RowState = DataRowState.Deleted Then Continue For
                                    'Update Bal_to_Deliver
                                    cmd.CommandText = _
                                    "UPDATE tForSalesdo SET " & _
                                    "Bal_to_Deliver= Bal_to_Deliver - @Bal_to_Deliver " & _
                                    "WHERE item_code  = '" & esvc.SafeSqlLiteral(dr!Item_Code.ToString) & "' AND rev_txn_no =  " & _ConfirmInfo.intRevTxnNo & _
                                    " AND SequenceNo = " & dr1!SequenceNo.ToString & " "
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.Add("@Bal_to_Deliver", SqlDbType.Float).Value = dr1!qty_delivery.ToString
                                    Dim intUpdatedRows As Integer = cmd.ExecuteNonQuery()
                                    If intUpdatedRows < 0 Then Return False
                                Next
                            End If
                        End If
                    Next
                End If
            End Using
        Catch ex As SqlException
            ' Only SQL errors are turned into a message box and a False result.
            MsgBox(ex.Message)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the distinct relation codes recorded for rev_txn_no. The result is Nothing if
    ''' Common.SelectCommand returns Nothing.
    ''' </summary>
    Public Function GetSalesRelationsFromType(ByRef dbset As DBsetting, ByVal rev_txn_no As Integer) As DataSet
        ' DISTINCT returns each relation code once, so each source is tried at most once per item
        ' row.
        Dim strSQL As String = "SELECT distinct(RelationsCode) FROM [tReportSalesTransaction_Report_Relations] where [rev_txn_no] = " & rev_txn_no & ""
        ' The query runs against esvc.MainDBSetting, not the dbset passed in.
        GetSalesRelationsFromType = Common.SelectCommand(esvc.MainDBSetting, strSQL, False)
        If Not GetSalesRelationsFromType Is Nothing Then
            If GetSalesRelationsFromType.Tables.Count > 0 Then
                ' The rename lets callers use Tables("ReportRelations") instead of an index.
                GetSalesRelationsFromType.Tables(0).TableName = "ReportRelations"
            End If
        End If


    End Function

End Class

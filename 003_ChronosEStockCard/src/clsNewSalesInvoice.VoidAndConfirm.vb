' Voids and confirms sales invoice revisions in SQL Server, and reads the delivery order numbers
' linked to an invoice. ConfirmTxn opens the shared db connection and begins a T-SQL transaction
' on it. It then calls four helper methods in a fixed order; each sends its own commands on that
' same connection, so all of them join the open transaction, and any helper returning False leads
' to a rollback. The helpers never open or close the connection, so they depend on ConfirmTxn
' having opened it. VoidTxn follows the same open, transact and close pattern for a single status
' update, and GetSalesInvoiceDONo fills a caller's DataSet with comma-joined delivery order
' numbers.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesInvoice
#Region "Invoice Listing (Form to call)"
    ''' <summary>
    ''' Marks every tblInvoiceTxn row of the given revision as deleted and stamps Updated_On with
    ''' the server time. Only the "Invoicing" type builds any SQL. Returns True once the commit
    ''' command has run and False when an exception is caught.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim sqlCmd As SqlCommand = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing
        Dim intRowsAffected As Integer
        VoidTxn = False
        Try
            sqlCmd = New SqlCommand
            strSQL = New System.Text.StringBuilder
            Select Case _voidInfo.strType
                Case "Invoicing"
                    ' BEGIN TRANSACTION and the UPDATE go in one batch. The transaction stays open
                    ' on the connection after that batch, so the separate Rollback or Commit
                    ' commands below, sent over the same connection, end it. For intRevTxnNo 57
                    ' the statement ends with "Rev_TXN_NO = 57;".
                    strSQL.Append("Begin Transaction Update tblInvoiceTxn Set RecordStatus = '" & Common.RecStatus.Deleted & "', ")
                    strSQL.Append("Updated_On = getdate() ")
                    strSQL.Append("where ")
                    strSQL.Append("Rev_TXN_NO = " & _voidInfo.intRevTxnNo & ";")
            End Select
            db.OpenDB()
            sqlCmd.Connection = db.DBConnection
            sqlCmd.CommandText = strSQL.ToString()
            intRowsAffected = sqlCmd.ExecuteNonQuery()
            If intRowsAffected = -1 Then ' meaning no records being updated
                sqlCmd.CommandText = "Rollback Transaction"
                sqlCmd.ExecuteNonQuery()
            End If
            sqlCmd.CommandText = "Commit Transaction"
            sqlCmd.ExecuteNonQuery()
            VoidTxn = True
        Catch ex As System.Exception
            ' Any exception, including one from the ExecuteNonQuery calls above, rolls back the
            ' open transaction, and the method returns False because the function value was set to
            ' False before the Try.
            sqlCmd.CommandText = "Rollback Transaction"
            sqlCmd.ExecuteNonQuery()
            strSQL = Nothing
            sqlCmd.Dispose()
        Finally
            db.CloseDB()
        End Try
    End Function
#End Region

#Region "Confirm Invoice"
    ''' <summary>
    ''' Stamps Confirmed_On with the server time for the invoice revision. The command uses
    ''' db.DBConnection without opening it, so it must run after ConfirmTxn has opened the
    ''' connection and begun the transaction. The change becomes permanent only when ConfirmTxn
    ''' commits. A SqlException shows its message and returns False; other exceptions pass to the
    ''' caller's Catch.
    ''' </summary>
    Public Function UpdateInvoiceTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        ' 2 status -  confirmed - just confirmed , process - invoice is confirmed and process to reflect allocate qtys
        UpdateInvoiceTxnTable = True

        Try
            Dim sqlComm As New SqlCommand
            Dim intRowAffected As Integer
            Dim strSql As New System.Text.StringBuilder

            sqlComm.Connection = db.DBConnection

            '------------------------------------------------
            'set DO date to today
            '------------------------------------------------
            strSql.Append("update tblInvoiceTxn ")
            strSql.Append("set Confirmed_On = getdate() ")
            strSql.Append("where Rev_TXN_NO = " & _ConfirmInfo.intRevTxnNo & ";")
            sqlComm.CommandText = strSql.ToString()
            intRowAffected = sqlComm.ExecuteNonQuery()

            If intRowAffected = -1 Then
                UpdateInvoiceTxnTable = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            UpdateInvoiceTxnTable = False
        End Try
    End Function

    ''' <summary>
    ''' For each SELL invoice line not flagged Exclude, records a customer-item relation through
    ''' clsNewSalesOrder.SaveSalesItemRelations, passing the quantity in base units. Like the other
    ''' helpers, it runs on the already opened connection inside ConfirmTxn's transaction. It stops
    ''' at the first failed save and returns False.
    ''' </summary>
    Public Function UpdateSalesItemIntoCustomerTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        UpdateSalesItemIntoCustomerTable = True
        Try
            Using sqlComm As New SqlCommand
                sqlComm.Connection = db.DBConnection
                '------------------------------------------------
                'update customer_publish items into tblCustomerItem table
                '------------------------------------------------
                Dim SqlDa As New SqlDataAdapter
                Dim sqlDs As DataSet
                SqlDa.SelectCommand = sqlComm
                sqlDs = New DataSet
                ' The correlated subquery fetches Uom_qty from tblItemUOM for the line's own item
                ' and UOM, giving the factor that converts the line quantity to base units.
                sqlComm.CommandText = "select Customer_ID,Company_ID,Item_code, Quantity, " & _
                    "(select Uom_qty from tblItemUOM as resultTbl where resultTbl.Item_code = tblInvoiceTxnItem.Item_code " & _
                    "and resultTbl.UOM_id = tblInvoiceTxnItem.UOM) as Uom_qty " & _
                    "from tblInvoiceTxnItem " & _
                    "where Rev_TXN_No = " & _ConfirmInfo.intRevTxnNo & " " & _
                    "and item_type = 'SELL' and Exclude ='False' order by Item_code;"
                SqlDa.SelectCommand = sqlComm
                SqlDa.Fill(sqlDs, "tblInvoiceTxnItem")
                If Not sqlDs Is Nothing = True Then
                    If sqlDs.Tables.Contains("tblInvoiceTxnItem") = True Then
                        For Each dsRow As DataRow In sqlDs.Tables("tblInvoiceTxnItem").Rows
                            If dsRow.RowState <> DataRowState.Deleted Then

                                Dim objSalesOrder As New clsNewSalesOrder(db)
                                ' The quantity passed is Quantity times Uom_qty, so 3 units of a
                                ' UOM whose Uom_qty is 12 are saved as 36. The company ID from
                                ' _ConfirmInfo is passed as a separate argument after the line's
                                ' own Company_ID.
                                If Not objSalesOrder.SaveSalesItemRelations(db, dsRow("Customer_ID").ToString, dsRow("Company_ID").ToString, dsRow("Item_code").ToString, _
                                                                            Common.GetDouble(dsRow("Quantity")) * Common.GetDouble(dsRow("Uom_qty")), _ConfirmInfo.intCompanyID) Then
                                    ' Returning inside Using still disposes sqlComm. Saves made
                                    ' before the failure are not undone here; ConfirmTxn's
                                    ' rollback undoes them.
                                    UpdateSalesItemIntoCustomerTable = False
                                    Return UpdateSalesItemIntoCustomerTable
                                End If
                                objSalesOrder = Nothing
                            End If
                        Next
                    End If
                End If
            End Using
        Catch ex As SqlException
            MsgBox(ex.Message)
            UpdateSalesItemIntoCustomerTable = False
        End Try
    End Function

    ''' <summary>
    ''' Pushes invoice quantities back to the referenced sales orders. It first adds to
    ''' qtyDoneToInvoice on each sales order item, then subtracts from BalToInvoice on each sales
    ''' order header. Both statements run on ConfirmTxn's open connection and transaction. If either
    ''' reports -1 or raises a SqlException, the method returns False.
    ''' </summary>
    Public Function UpdateBalToInvoiceToSalesOrder(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        UpdateBalToInvoiceToSalesOrder = True
        Try
            Using sqlComm As New SqlCommand
                sqlComm.Connection = db.DBConnection

                '------------------------------------------------
                'update SalesOrderTxnItem's qtyDoneToInvoice & balToInvoice
                '------------------------------------------------
                sqlComm.CommandText = "update tblSalesOrderTxnItem set qtyDoneToInvoice =  qtyDoneToInvoice + " & _
                                        "(select Quantity from tblInvoiceTxnItem " & _
                                        "where tblInvoiceTxnItem.Company_ID = tblSalesOrderTxnItem.Company_ID " & _
                                        "and tblInvoiceTxnItem.Rev_TXN_No = " & _ConfirmInfo.intRevTxnNo & " " & _
                                        "and tblInvoiceTxnItem.Item_code = tblSalesOrderTxnItem.Item_code and tblInvoiceTxnItem.Ref_Txn_No = tblSalesOrderTxnItem.Rev_TXN_No" & _
                                        " and tblInvoiceTxnItem.item_type = 'SELL' and tblInvoiceTxnItem.Exclude = 'False')" & _
                                        "where Txn_No in (select Ref_Txn_No from tblInvoiceTxnItem " & _
                                        "where tblInvoiceTxnItem.Company_ID = tblSalesOrderTxnItem.Company_ID " & _
                                        "and tblInvoiceTxnItem.Rev_TXN_No = " & _ConfirmInfo.intRevTxnNo & " " & _
                                        "and tblInvoiceTxnItem.Item_code = tblSalesOrderTxnItem.Item_code and tblInvoiceTxnItem.Ref_Txn_No = tblSalesOrderTxnItem.Rev_TXN_No" & _
                                        " and tblInvoiceTxnItem.item_type = 'SELL' and tblInvoiceTxnItem.Exclude = 'False');"

                ' The UPDATE above adds the matching invoice line's Quantity to each sales order
                ' item matched by company, item code and Ref_Txn_No, counting only SELL lines not
                ' flagged Exclude. The quantity is used as stored on the line, without the Uom_qty
                ' conversion used for customer items. The SET value is a scalar subquery, so each
                ' sales order item may match only one such line; if more match, SQL Server raises
                ' an error, which reaches the SqlException handler.
                Dim intRowAffected As Integer = sqlComm.ExecuteNonQuery()
                If intRowAffected = -1 Then
                    UpdateBalToInvoiceToSalesOrder = False
                    Return UpdateBalToInvoiceToSalesOrder
                End If

                ' BalToInvoice drops by the sum of all SELL lines per sales order. For example,
                ' lines of 4 and 6 reduce it by 10. SELL lines flagged Exclude are skipped, as in
                ' the qtyDoneToInvoice update above.
                sqlComm.CommandText = "update tblSalesOrderTxn set BalToInvoice =  BalToInvoice - InvoiceQty.TotalQty " & _
                                                            "from tblSalesOrderTxn inner join " & _
                                                            "(select Company_ID, Ref_TXN_No, sum(quantity) as TotalQty from tblInvoiceTxnItem " & _
                                                            "where Rev_TXN_No = " & _ConfirmInfo.intRevTxnNo & " " & _
                                                            "and item_type = 'SELL' and Exclude = 'False' group by Company_ID, Ref_TXN_No) as InvoiceQty " & _
                                                            "on InvoiceQty.Company_ID = tblSalesOrderTxn.Company_ID " & _
                                                            "and InvoiceQty.Ref_TXN_No = tblSalesOrderTxn.Txn_No;"
                ' Grouping on Company_ID and Ref_TXN_No before the join means each sales order
                ' header is updated once with its total, however many invoice lines point at it.
                intRowAffected = sqlComm.ExecuteNonQuery()
                If intRowAffected = -1 Then
                    UpdateBalToInvoiceToSalesOrder = False
                    Return UpdateBalToInvoiceToSalesOrder
                End If

            End Using
        Catch ex As SqlException
            MsgBox(ex.Message)
            UpdateBalToInvoiceToSalesOrder = False
        End Try
    End Function

    ''' <summary>
    ''' Allocates each invoice line's quantity to picking slip lines and adds each allocated part to
    ''' that line's Qty_Done_To_Invoice. All invoice lines of the revision are read, with no SELL or
    ''' Exclude filter. For each invoice line, the picking lines are found in one of two ways and
    ''' then filled in query order. If the revision has neither picking items nor a picking header,
    ''' the method returns False and the whole confirmation fails.
    ''' </summary>
    Public Function UpdateBalToInvoiceToPicking(ByRef _ConfirmInfo As ConfirmInfo) As Boolean
        UpdateBalToInvoiceToPicking = True
        Try
            Using sqlComm As New SqlCommand
                sqlComm.Connection = db.DBConnection

                '------------------------------------------------
                ' Update Picking Slip(Read_Uncommited ref_txn_no)
                '------------------------------------------------
                Dim sqlDA As New SqlDataAdapter
                Dim sqlDS As DataSet
                sqlDA.SelectCommand = sqlComm
                sqlDS = New DataSet

                ' Ordering by Ref_Txn_No and item_line_no fixes the order in which invoice lines
                ' draw on picking quantities.
                sqlComm.CommandText = "select Company_id,Item_code,Uom,Quantity, Ref_Txn_No ,Item_Line_no from tblInvoiceTxnItem " & _
                                    "where Rev_Txn_no = " & _ConfirmInfo.intRevTxnNo & _
                                    " order by Ref_TXn_No , item_line_no;"
                ' sqlDA.SelectCommand is sqlComm itself, so each later change to sqlComm's
                ' CommandText or parameters changes what the next sqlDA.Fill runs.
                sqlDA.SelectCommand = sqlComm
                sqlDA.Fill(sqlDS, "tblInvoiceTxnItem")
                If Not sqlDS Is Nothing = True Then
                    If sqlDS.Tables.Contains("tblInvoiceTxnItem") = True Then
                        For Each dtRow As DataRow In sqlDS.Tables("tblInvoiceTxnItem").Rows
                            If dtRow.RowState <> DataRowState.Deleted Then
                                Dim sqlDS1 As New DataSet
                                Dim sqlDS2 As New DataSet
                                ' First lookup: picking items whose Rev_Txn_Ref_No equals the
                                ' invoice revision. This query does not depend on the current
                                ' invoice line, so it returns the same rows on every pass.
                                sqlComm.CommandText = "select Txn_no from tblPickingTxnItem where Rev_Txn_Ref_No = " & _ConfirmInfo.intRevTxnNo & _
                                                        ";"
                                sqlDA.Fill(sqlDS2, "tblPickingTxnItem")
                                ' If no such items exist, the code falls back to picking headers
                                ' whose Rev_Txn_No equals the invoice revision.
                                If sqlDS2.Tables("tblPickingTxnItem").Rows.Count = 0 Then
                                    sqlDS2 = Nothing
                                    sqlDS2 = New DataSet
                                    sqlComm.CommandText = "select Txn_no from tblPickingTxn where Rev_Txn_No = " & _ConfirmInfo.intRevTxnNo & _
                                                            ";"
                                    sqlDA.Fill(sqlDS2, "tblPickingTxn")
                                    ' With neither picking items nor headers for the revision,
                                    ' nothing can be allocated, so the method exits with False.
                                    If sqlDS2.Tables("tblPickingTxn").Rows.Count = 0 Then
                                        UpdateBalToInvoiceToPicking = False
                                        Exit Function
                                    Else
                                        ' The header Txn_No values are joined with commas and no
                                        ' quotes, such as "12,15", to form the IN list.
                                        Dim strTxnNo As String = String.Empty
                                        For intLoop As Integer = 0 To sqlDS2.Tables("tblPickingTxn").Rows.Count - 1
                                            If intLoop <> 0 Then
                                                strTxnNo &= ","
                                            End If
                                            strTxnNo &= EscapeSql(sqlDS2.Tables("tblPickingTxn").Rows(intLoop)("Txn_No").ToString)
                                        Next

                                        ' The list is blank only when every header Txn_No is
                                        ' blank, and that case also returns False.
                                        If strTxnNo.Trim = String.Empty Then
                                            UpdateBalToInvoiceToPicking = False
                                            Exit Function
                                        End If
                                        sqlComm.CommandText = "select Txn_no, Quantity, qty_Done_To_Invoice from tblPickingTxnItem where Rev_Txn_Ref_No in (" & strTxnNo & ")" & _
                                                               " and item_code = @Item_code;"
                                        ' Parameters are cleared before each reuse of sqlComm, so
                                        ' an @Item_code or update parameter added earlier does not
                                        ' clash with the one added next.
                                        sqlComm.Parameters.Clear()
                                        sqlComm.Parameters.AddWithValue("@Item_code", dtRow("Item_code").ToString)
                                        sqlDS2 = New DataSet
                                        sqlDA.Fill(sqlDS2, "tblPickingTxnItem")
                                    End If
                                Else
                                    ' Items were found, so their Txn_No values are joined as
                                    ' quoted strings, such as "'A1','A2'". The query below then
                                    ' selects picking items of the current item code whose
                                    ' Rev_Txn_Ref_No is in that list.
                                    Dim strTxnNo As String = String.Empty
                                    For intLoop As Integer = 0 To sqlDS2.Tables("tblPickingTxnItem").Rows.Count - 1
                                        If intLoop <> 0 Then
                                            strTxnNo &= ","
                                        End If
                                        strTxnNo = strTxnNo & "'" & EscapeSql(sqlDS2.Tables("tblPickingTxnItem").Rows(intLoop)("Txn_No").ToString) & "'"
                                    Next

                                    If strTxnNo.Trim = String.Empty Then
                                        UpdateBalToInvoiceToPicking = True
                                        Exit Function
                                    End If
                                    sqlDS2 = Nothing
                                    sqlComm.CommandText = "select Txn_no, Quantity, qty_Done_To_Invoice from tblPickingTxnItem where item_code = @Item_code" & _
                                                           " and Rev_Txn_Ref_No in (" & strTxnNo & ");"
                                    sqlComm.Parameters.Clear()
                                    sqlComm.Parameters.AddWithValue("@Item_code", dtRow("Item_code").ToString)
                                    sqlDS2 = New DataSet
                                    sqlDA.Fill(sqlDS2, "tblPickingTxnItem")

                                End If
                                ' If no picking line exists for this item code, nothing is updated
                                ' for this invoice line and the loop moves on to the next one.
                                If sqlDS2.Tables("tblPickingTxnItem").Rows.Count > 0 Then
                                    'Update Picking Slip Item
                                    Dim dblQuantity As Double = Common.GetDouble(dtRow("Quantity"))
                                    Dim dblUnallocate As Double = 0.0
                                    For Each rowPicking As DataRow In sqlDS2.Tables("tblPickingTxnItem").Rows
                                        ' Slip lines are used in the order the query returns them,
                                        ' with quantities rounded to g_DecimalPlace decimal places before
                                        ' comparing. When the remaining invoice quantity does not
                                        ' exceed the line's quantity, the whole remainder goes to
                                        ' that line and nothing carries to the next one.
                                        If Math.Round(dblQuantity, g_DecimalPlace) - Math.Round(Common.GetDouble(rowPicking("Quantity")), g_DecimalPlace) > 0.0 Then
                                            ' The remaining quantity exceeds this slip line, so
                                            ' the line takes its full rounded Quantity and the
                                            ' rest carries on. For example, 10 remaining against
                                            ' lines of 4 and 8 gives 4 to the first line and 6 to
                                            ' the second.
                                            dblUnallocate = Math.Round(Common.GetDouble(rowPicking("Quantity")), g_DecimalPlace)
                                            dblQuantity = Math.Round(dblQuantity, g_DecimalPlace) - dblUnallocate
                                        ElseIf Math.Round(dblQuantity, g_DecimalPlace) - Math.Round(Common.GetDouble(rowPicking("qty_Done_To_Invoice")), g_DecimalPlace) = 0.0 Then
                                            ' Here, as in the Else branch, the whole remainder
                                            ' goes to this line and the remainder becomes zero.
                                            dblUnallocate = dblQuantity
                                            dblQuantity = 0.0
                                        Else
                                            dblUnallocate = dblQuantity
                                            dblQuantity = 0.0
                                        End If
                                        ' Every returned slip line gets this update, so lines
                                        ' reached after the remainder is zero have 0 added. Txn_no
                                        ' is written into the SQL text, while the amount and the
                                        ' company are passed as typed parameters.
                                        sqlComm.CommandText = "update tblPickingTxnItem set Qty_Done_To_Invoice = Qty_Done_To_Invoice + @Unallocate " & _
                                                                "where Txn_no = " & rowPicking("Txn_no").ToString & _
                                                                " and Company_id = @Company_id " & _
                                                                ";"
                                        sqlComm.Parameters.Clear()
                                        sqlComm.Parameters.Add("@Unallocate", SqlDbType.Float).Value = dblUnallocate
                                        sqlComm.Parameters.Add("@Company_id", SqlDbType.NVarChar).Value = dtRow("Company_id").ToString
                                        sqlComm.Parameters.Add("@itemLineNo", SqlDbType.Int).Value = dtRow("Item_Line_no").ToString
                                        Dim intRowAffected As Integer = sqlComm.ExecuteNonQuery()
                                        ' Only a negative row count fails the method; an update
                                        ' that touches no rows returns 0 and is accepted.
                                        If intRowAffected < 0 Then
                                            UpdateBalToInvoiceToPicking = False
                                            Return UpdateBalToInvoiceToPicking
                                        End If
                                    Next
                                End If
                            End If
                        Next
                    End If
                End If

                UpdateBalToInvoiceToPicking = True
            End Using
        Catch ex As SqlException
            ' A SqlException shows its message and returns False, so ConfirmTxn rolls back. Other
            ' exception types pass up to ConfirmTxn's Catch.
            MsgBox(ex.Message)
            UpdateBalToInvoiceToPicking = False
        End Try
    End Function

    ''' <summary>
    ''' Confirms an invoice revision as one database transaction. Only the "Invoicing" type does any
    ''' work; any other type returns False without touching the database.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim sqlComm As SqlCommand = Nothing
        Dim strSql As StringBuilder = Nothing
        ConfirmTxn = False
        Try
            sqlComm = New SqlCommand
            strSql = New StringBuilder

            Select Case _ConfirmInfo.strType
                Case "Invoicing"
                    db.OpenDB()

                    sqlComm.Connection = db.DBConnection
                    ' The transaction is begun in T-SQL rather than through a SqlTransaction
                    ' object. Because of that, the helper methods' commands on the same
                    ' db.DBConnection join it without setting a Transaction property.
                    sqlComm.CommandText = "BEGIN TRANSACTION;"
                    sqlComm.ExecuteNonQuery()
                    ' The helpers run in this order: confirmation date, picking slip allocation,
                    ' customer item relations, then sales order balances. The first False rolls
                    ' back all earlier changes. Exit Function still runs Finally, which closes the
                    ' connection.
                    If UpdateInvoiceTxnTable(_ConfirmInfo) = False Then
                        sqlComm.CommandText = "Rollback Transaction"
                        sqlComm.ExecuteNonQuery()
                        ConfirmTxn = False
                        Exit Function
                    End If

                    'FIFO
                    If UpdateBalToInvoiceToPicking(_ConfirmInfo) = False Then
                        sqlComm.CommandText = "Rollback Transaction"
                        sqlComm.ExecuteNonQuery()
                        ConfirmTxn = False
                        Exit Function
                    End If

                    If UpdateSalesItemIntoCustomerTable(_ConfirmInfo) = False Then
                        sqlComm.CommandText = "Rollback Transaction"
                        sqlComm.ExecuteNonQuery()
                        ConfirmTxn = False
                        Exit Function
                    End If

                    If UpdateBalToInvoiceToSalesOrder(_ConfirmInfo) = False Then
                        sqlComm.CommandText = "Rollback Transaction"
                        sqlComm.ExecuteNonQuery()
                        ConfirmTxn = False
                        Exit Function
                    End If
                    '--------------------------------------------------------------
                    'save audit trail for confirm sales order
                    '--------------------------------------------------------------
                    Audit.SaveAuditTrail(db, Audit.auditmodule.salesinvoice, _ConfirmInfo.strTxnNo, _ConfirmInfo.intRevTxnNo, _ConfirmInfo.UserID, _
                                         "Confirm Sales Order")

                    ' Commit is issued only after every helper has returned True and
                    ' SaveAuditTrail has returned without an exception.
                    sqlComm.CommandText = "COMMIT TRANSACTION;"
                    sqlComm.ExecuteNonQuery()
                    ConfirmTxn = True

                Case Else
                    Exit Function
            End Select

        Catch ex As System.Exception
            ' Any exception rolls back the transaction and leaves ConfirmTxn False. This covers
            ' exceptions thrown here, thrown by Audit.SaveAuditTrail, or passed up by a helper.
            sqlComm.CommandText = "Rollback Transaction"
            sqlComm.ExecuteNonQuery()
            sqlComm.Dispose()
            strSql = Nothing
        Finally
            db.CloseDB()
        End Try
    End Function
#End Region

#Region "get invoice DONo"
    ''' <summary>
    ''' Fills ds with one row per distinct delivery order group for the given invoice number and
    ''' company. Each row carries do_txn_no and deliveryOrder, a comma-separated list of the doNo
    ''' values recorded under that do_txn_no. The same ds is returned even after an exception,
    ''' holding whatever was filled before the failure.
    ''' </summary>
    Public Function GetSalesInvoiceDONo(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                      ByVal ds As DataSet, Optional ByVal strInvNo As String = "") As DataSet
        Dim daSQL As SqlDataAdapter = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing
        '===================================
        ' 2015-07-13 Select alias deliveryOrder, strip off last comma from table
        '===================================
        Dim i As Integer
        Dim str1, str2 As String

        Try
            daSQL = New SqlDataAdapter
            strSQL = New System.Text.StringBuilder
            ' The inner SELECT appends ", " after each doNo and names the column "text()", so FOR
            ' XML PATH('') emits plain concatenated text; doNo values 101 and 102 yield "101, 102,
            ' ". TYPE with .value('.', ...) turns the XML back into NVARCHAR, so characters such
            ' as & come back unescaped.
            strSQL.Append("select distinct cast(stuff( " & _
                          "           (           SELECT '' + Convert(varchar(max), doNo) + ', ' ""text()"" ")
            strSQL.Append("                         from tblSalesInvoiceMNMatrix as DONo " & _
                          "                        where DONo.Convert_Txn_No = SalesInvoice.do_txn_no " & _
                          "                          and DONo.Company_id = SalesInvoice.Company_id ")
            ' STUFF with start 1 and length 0 inserts an empty string, leaving the joined text
            ' unchanged. The trailing separator is removed in the loop below instead.
            strSQL.Append("            FOR XML PATH(''), TYPE ).value('.','NVARCHAR(MAX)') ,1,0,'') as nvarchar(max)) as deliveryOrder, ")
            strSQL.Append("        SalesInvoice.do_txn_no as do_txn_no ")
            ' DISTINCT collapses rows that share a do_txn_no, since each such row yields the same
            ' list.
            strSQL.Append("from tblSalesInvoiceMNMatrix as SalesInvoice " & _
                          "where Txn_No = @Txn_No " & _
                          "and Company_ID = " & company_id & ";")
            dbconn.OpenDB()
            daSQL.SelectCommand = New SqlCommand
            daSQL.SelectCommand.Connection = db.DBConnection
            daSQL.SelectCommand.CommandText = strSQL.ToString
            daSQL.SelectCommand.Parameters.AddWithValue("@Txn_No", strInvNo)
            ' Filling an existing ds adds the "tblSalesInvoiceMNMatrix" table, or merges into it
            ' if it already exists.
            daSQL.Fill(ds, "tblSalesInvoiceMNMatrix")

            ' The loop reads ds.Tables(0), which is the table just filled when ds arrives with no
            ' tables. The column check skips the trimming when that table has no deliveryOrder
            ' column.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                If Not ds.Tables(0).Columns("deliveryOrder") Is Nothing Then
                    If ds.Tables(0).Rows(i)("deliveryOrder").ToString <> "" Then
                        str1 = ds.Tables(0).Rows(i)("deliveryOrder").ToString
                        ' Remove drops the final two characters, so "A, B, " becomes "A, B".
                        If str1.EndsWith(", ") Then
                            str2 = str1.Remove(str1.Length - 2)
                            ds.Tables(0).Rows(i)("deliveryOrder") = str2
                        End If
                    End If
                End If
            Next

            daSQL.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            ' On failure, the adapter is disposed and the connection closed just as on success,
            ' and the error is not passed to the caller.
            daSQL.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try
        Return ds
    End Function
#End Region

End Class

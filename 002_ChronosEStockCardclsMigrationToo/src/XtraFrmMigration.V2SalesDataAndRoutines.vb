' Migrates old sales data into the revision-based sales tables of the destination database and
' runs follow-up recalculations there. MigrateV2SalesData opens one connection and command,
' empties the target transaction tables, then passes that same command and connection through a
' fixed series of migration steps before rebuilding customer statements. Each shown step
' overwrites CommandText and parameters, so only the connection and CommandTimeout carry over
' between steps. Progress flags such as convert_sales, and checks against revision numbers already
' present, let the insert steps skip rows moved in an earlier run. RebuildCustomerStatement and
' RecalculateAveragePrice are shared, open their own connections and call a stored procedure once
' per customer or per active item and uom.
Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Routine Add On"
    ''' <summary>
    ''' Calls UpdateCustomerStatement once per customer code, each as a separate call, so customers
    ''' done before a failure stay updated. A SqlException ends the loop, is shown in a message box
    ''' and is not rethrown.
    ''' </summary>
    Public Shared Function RebuildCustomerStatement() As Boolean
        Dim Result As Boolean = False
        Dim _sqlconn As New Data.SqlClient.SqlConnection(g_DestDbsetting.DBConnectionString)
        Try
            _sqlconn.Open()
            Dim _sqlcommand As New Data.SqlClient.SqlCommand
            _sqlcommand.Connection = _sqlconn
            ' 3600 seconds is one hour, applied to each statement separately, so each stored
            ' procedure call gets its own hour.
            _sqlcommand.CommandTimeout = 3600
            _sqlcommand.CommandText = " select customer.cust_code from customer "
            Dim dataset As New DataSet
            dataset.Tables.Add()
            ' All codes are loaded into memory first, so the reader is finished before the same
            ' command is reused for the procedure calls.
            dataset.Tables(0).Load(_sqlcommand.ExecuteReader())
            _sqlcommand.ExecuteReader().Close()
            If dataset.Tables(0).Rows.Count > 0 Then
                For Each row As Data.DataRow In dataset.Tables(0).Rows
                    If row.RowState <> DataRowState.Deleted Then
                        ' The select ran as text; from here on the command stays in stored
                        ' procedure mode.
                        _sqlcommand.CommandType = CommandType.StoredProcedure
                        _sqlcommand.CommandText = "UpdateCustomerStatement"
                        ' Without Clear, the previous customer's @cust_code would still be
                        ' attached and a second one would be added.
                        _sqlcommand.Parameters.Clear()
                        _sqlcommand.Parameters.Add("@cust_code", SqlDbType.NVarChar, 50).Value = row("cust_code").ToString
                        _sqlcommand.ExecuteNonQuery()
                    End If
                Next
            End If

        Catch SQLex As Data.SqlClient.SqlException
            MsgBox(SQLex.Message)
        Finally
            ' Finally closes the connection after success and after any exception, including
            ' non-SQL ones, which are not caught here and propagate.
            _sqlconn.Close()
            _sqlconn.Dispose()
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Marks each stock serial's first movement, then for every active item of the current company
    ''' resets its cost columns to zero and rebuilds them through UpdateAverageCost, one item and
    ''' uom at a time.
    ''' </summary>
    Public Shared Function RecalculateAveragePrice() As Boolean
        Dim Result As Boolean = False
        Dim _sqlconn As New Data.SqlClient.SqlConnection(g_DestDbsetting.DBConnectionString)
        Dim err_liter As String = String.Empty
        Try
            _sqlconn.Open()
            Dim _sqlcommand As New Data.SqlClient.SqlCommand
            _sqlcommand.Connection = _sqlconn
            _sqlcommand.CommandTimeout = 3600
            ' For each serial in stock, the sr_movement row with the lowest txn_no gets
            ' first_serial='T'. With movements 5, 9 and 12 for one serial, only the txn 5 row is
            ' marked; the others keep their existing value.
            _sqlcommand.CommandText = "UPDATE sr_movement set first_serial='T' from (select serial_no, (select top 1 txn_no from sr_movement where serial_no = stock.serial_no order by txn_no asc) as txn_no from stock) t1 where t1.serial_no = sr_movement.serial_no And t1.txn_no = sr_movement.txn_no"
            _sqlcommand.ExecuteNonQuery()
            _sqlcommand.CommandText = " select item_code, uom from item_master where company_id=@company_id and status_id = 1;"
            _sqlcommand.Parameters.Clear()
            ' g_companyID limits the items to the current company, and status_id = 1 limits them
            ' to active ones.
            _sqlcommand.Parameters.AddWithValue("@company_id", g_companyID)
            Dim dataset As New DataSet
            dataset.Tables.Add()
            dataset.Tables(0).Load(_sqlcommand.ExecuteReader())
            _sqlcommand.ExecuteReader().Close()
            If dataset.Tables(0).Rows.Count > 0 Then
                For Each row As Data.DataRow In dataset.Tables(0).Rows
                    If row.RowState <> DataRowState.Deleted Then
                        ' Zeroing the cost columns first means UpdateAverageCost starts from
                        ' nothing for this item and uom.
                        _sqlcommand.CommandText = "UPDATE sr_movement_cost set average_cost=0, total_purchase_cost=0 where item_code=@item_code and uom=@uom;"
                        ' Needed because the previous iteration left the command in stored
                        ' procedure mode.
                        _sqlcommand.CommandType = CommandType.Text
                        _sqlcommand.Parameters.Clear()
                        _sqlcommand.Parameters.Add("@item_code", SqlDbType.NVarChar, 50).Value = row("item_code").ToString
                        _sqlcommand.Parameters.Add("@uom", SqlDbType.NVarChar, 50).Value = row("uom").ToString
                        _sqlcommand.ExecuteNonQuery()


                        _sqlcommand.CommandType = CommandType.StoredProcedure
                        _sqlcommand.CommandText = "UpdateAverageCost"
                        _sqlcommand.Parameters.Clear()
                        ' The item code is kept so a SqlException message can show it, appended
                        ' directly after the SQL text with no separator.
                        err_liter = row("item_code").ToString
                        _sqlcommand.Parameters.Add("@ItemCode", SqlDbType.NVarChar, 50).Value = row("item_code").ToString
                        _sqlcommand.Parameters.Add("@uom", SqlDbType.NVarChar, 50).Value = row("uom").ToString
                        _sqlcommand.ExecuteNonQuery()
                    End If
                Next
            End If

        Catch SQLex As Data.SqlClient.SqlException
            MsgBox(SQLex.Message & err_liter)
        Finally
            _sqlconn.Close()
            _sqlconn.Dispose()
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Runs the T-SQL statement on whatever connection the command already uses; the _sqlconn
    ''' argument is not read. A transaction begun this way belongs to that connection, so begin,
    ''' commit and rollback must all go through it.
    ''' </summary>
    Private Sub RollBack(ByRef _sqlcommand As SqlClient.SqlCommand, ByRef _sqlconn As SqlClient.SqlConnection)
        _sqlcommand.CommandText = "ROLLBACK TRANSACTION;"
        _sqlcommand.ExecuteNonQuery()
    End Sub

    Private Sub CommitTransaction(ByRef _sqlcommand As SqlClient.SqlCommand, ByRef _sqlconn As SqlClient.SqlConnection)
        _sqlcommand.CommandText = "COMMIT TRANSACTION;"
        _sqlcommand.ExecuteNonQuery()
    End Sub
    Private Sub BeginTransaction(ByRef _sqlcommand As SqlClient.SqlCommand, ByRef _sqlconn As SqlClient.SqlConnection)
        _sqlcommand.CommandText = "BEGIN TRANSACTION;"
        _sqlcommand.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Deletes every row of the purchase and sales master, revision and detail tables and the
    ''' sales_to link tables, using a separate connection. There is no transaction, so deletes
    ''' before a failing one stay done; the error is shown and not rethrown, and the caller carries
    ''' on.
    ''' </summary>
    Private Sub cleartransactiontableonv3()
        Dim _sqlconn As New Data.SqlClient.SqlConnection(g_DestDbsetting.DBConnectionString)
        Try
            Dim _sqlcommand As New Data.SqlClient.SqlCommand
            _sqlcommand.Connection = _sqlconn
            _sqlconn.Open()
            ' CommandTimeout is not set, so this batch uses the default of 30 seconds.
            ' sales_relations is not in the list, so relation rows from earlier runs remain.
            _sqlcommand.CommandText = " delete purchase_order_master; delete purchase_order_rev_rel; " & _
  "   delete purchase_order_rev_rel_detail ; " & _
  " delete goods_receiving_master;  delete goods_receiving_rev_rel; delete goods_receiving_rev_rel_detail;" & _
  " delete goods_return_master;  delete goods_return_rev_rel;   delete goods_return_rev_rel_detail; " & _
  " delete purchase_bill_master; delete purchase_bill_rev_rel; delete purchase_bill_rev_rel_detail;  " & _
  " delete purchase_payment_master; delete purchase_payment_rev_rel; delete purchase_payment_rev_rel_detail;" & _
  " delete sales_order_master;   delete sales_order_rev_rel; delete sales_order_rev_rel_detail;" & _
  " delete sales_quote_master; delete sales_quote_rev_rel; delete sales_quote_rev_rel_detail;  " & _
  " delete sales_picking_master; delete sales_picking_rev_rel; delete sales_picking_rev_rel_detail;" & _
  " delete sales_packing_master; delete sales_packing_rev_rel;  delete sales_packing_rev_rel_detail;" & _
  " delete sales_shipping_master; delete sales_shipping_rev_rel; delete sales_shipping_rev_rel_detail;  " & _
  " delete sales_delivery_order_master; delete sales_delivery_order_rev_rel; delete sales_delivery_order_rev_rel_detail;" & _
  " delete sales_invoice_master;   delete sales_invoice_rev_rel; delete sales_invoice_rev_rel_detail;" & _
  " delete sales_receive_pay_master; delete sales_receive_pay_rev_rel; delete sales_receive_pay_rev_rel_detail; " & _
  " delete sales_return_master; delete sales_return_rev_rel; delete sales_return_rev_rel_detail;" & _
  " delete sales_cash_master; delete sales_cash_rev_rel; delete sales_cash_rev_rel_detail;  " & _
  " delete sales_to_packing; delete sales_to_invoice; delete sales_to_deliver;"
            _sqlcommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            _sqlconn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every step finishes without a SqlException reaching this method. All
    ''' steps share one command and connection, and the order of the calls matters.
    ''' </summary>
    Public Function MigrateV2SalesData() As Boolean

        Dim Result As Boolean = False
        Dim _sqlcommand As New SqlClient.SqlCommand
        Dim _sqlconn As New Data.SqlClient.SqlConnection(g_DestDbsetting.DBConnectionString)

        Try
            _sqlconn.Open()
            _sqlcommand.Connection = _sqlconn
            _sqlcommand.CommandTimeout = 3600
            ' Runs first so the migration steps fill empty target tables; it uses its own
            ' connection and swallows its own errors.
            cleartransactiontableonv3()
            MigrateV2SalesOrder(_sqlcommand, _sqlconn)
            MigrateV2SalesPicking(_sqlcommand, _sqlconn)
            MigrateV2SalesInvoice(_sqlcommand, _sqlconn)
            MigrateV2SalesDelivery(_sqlcommand, _sqlconn)
            ' Depends on new_sales_order_no and the sales_order_master rows written by
            ' MigrateV2SalesOrder, so it must stay after that call.
            MigrateV2ConvertData(_sqlcommand, _sqlconn)
            RebuildCustomerStatement()
            ' Failures caught inside cleartransactiontableonv3 or RebuildCustomerStatement do not
            ' reach here, so Result can still become True.
            Result = True

        Catch SQLex As SqlClient.SqlException
            MsgBox(SQLex.Message)
        Finally
            _sqlconn.Close()
            _sqlconn.Dispose()
        End Try
        Return Result

    End Function

    ''' <summary>
    ''' Writes sales_relations rows linking each migrated order to its picking, invoice and delivery
    ''' order. The order's new number is used as both so_no and from_txn_no, and the masters'
    ''' latest_rev_no values are used as revision numbers.
    ''' </summary>
    Private Sub MigrateV2ConvertData(ByRef _sqlcommand As SqlClient.SqlCommand, ByRef _sqlconn As SqlClient.SqlConnection)
        Dim result As Integer = 0

#Region "picking"
        ' Inner joins drop any picking whose order has no new number or master row, or which has
        ' no sales_picking_master row; only rows flagged 'not yet' are read, so NULL flags are
        ' skipped.
        _sqlcommand.CommandText = " insert into sales_relations (so_no, from_txn_no, from_revision_no, from_type, to_txn_no, to_revision_no, to_type, update_user, update_datetime, company_id) " & _
 " select sales_order.new_sales_order_no, sales_order.new_sales_order_no, sales_order_master.latest_rev_no, 'so', picking.picking_no, " & _
 " sales_picking_master.latest_rev_no, 'pick', picking.update_user, picking.update_datetime, picking.company_id from  picking" & _
 " inner join sales_order on (picking.sales_order_no = sales_order.sales_order_no)" & _
 " join sales_order_master on  (sales_order_master.so_no = sales_order.new_sales_order_no)" & _
 " inner join sales_picking_master on  (picking.picking_no = sales_picking_master.picking_no)" & _
 " where picking.convert_sales='not yet' ;"
        result = _sqlcommand.ExecuteNonQuery
        ' Once at least one relation is inserted, every 'not yet' row becomes 'done', including
        ' rows that matched no join. When nothing is inserted, all rows stay 'not yet' and are
        ' tried again on the next run.
        If result > 0 Then
            _sqlcommand.CommandText = " update picking set convert_sales='done' where convert_sales='not yet';"
            _sqlcommand.ExecuteNonQuery()
        End If
#End Region

#Region "picking invoice"
        ' Invoices reach their order through picking_invoice.picking_txn_no to picking.txn_no, and
        ' then picking's sales_order_no.
        _sqlcommand.CommandText = " insert into sales_relations (so_no, from_txn_no, from_revision_no, from_type, to_txn_no, to_revision_no, to_type, update_user, update_datetime, company_id) " & _
" select sales_order.new_sales_order_no, sales_order.new_sales_order_no, sales_order_master.latest_rev_no, 'so', picking_invoice.invoice_no, " & _
" sales_invoice_master.latest_rev_no, 'inv', picking_invoice.update_user, picking_invoice.update_datetime, picking_invoice.company_id from  picking_invoice" & _
" inner join picking on (picking.txn_no = picking_invoice.picking_txn_no)" & _
" inner join sales_order on  (picking.sales_order_no = sales_order.sales_order_no)" & _
" join sales_order_master on  (sales_order_master.so_no = sales_order.new_sales_order_no)" & _
" inner join sales_invoice_master on  (picking_invoice.invoice_no= sales_invoice_master.invoice_no)" & _
" where picking_invoice.convert_sales_invoice='not yet' ;"
        result = _sqlcommand.ExecuteNonQuery
        If result > 0 Then
            _sqlcommand.CommandText = " update picking_invoice set convert_sales_invoice='done' where convert_sales_invoice='not yet';"
            _sqlcommand.ExecuteNonQuery()
        End If
#End Region

#Region "picking delivery order"
        ' Uses the same picking_invoice rows as the invoice block but takes new_do_no as the
        ' target, with a separate flag, convert_sales_do, so invoice and delivery order progress
        ' are tracked independently.
        _sqlcommand.CommandText = " insert into sales_relations (so_no, from_txn_no, from_revision_no, from_type, to_txn_no, to_revision_no, to_type, update_user, update_datetime, company_id) " & _
" select sales_order.new_sales_order_no, sales_order.new_sales_order_no, sales_order_master.latest_rev_no, 'so', picking_invoice.new_do_no, " & _
" sales_delivery_order_master.latest_rev_no, 'do', picking_invoice.update_user, picking_invoice.update_datetime, picking_invoice.company_id from  picking_invoice" & _
" inner join picking on (picking.txn_no = picking_invoice.picking_txn_no)" & _
" inner join sales_order on  (picking.sales_order_no = sales_order.sales_order_no)" & _
" join sales_order_master on  (sales_order_master.so_no = sales_order.new_sales_order_no)" & _
" inner join sales_delivery_order_master on  (picking_invoice.new_do_no = sales_delivery_order_master.do_no)" & _
" where picking_invoice.convert_sales_do='not yet' ;"
        result = _sqlcommand.ExecuteNonQuery
        If result > 0 Then
            _sqlcommand.CommandText = " update picking_invoice set convert_sales_do='done' where convert_sales_do='not yet';"
            _sqlcommand.ExecuteNonQuery()
        End If
#End Region

    End Sub

    ''' <summary>
    ''' Prepares sales_order with tracking columns, numbers each order that has no revision yet,
    ''' then copies headers into sales_order_master and sales_order_rev_rel and lines into
    ''' sales_order_rev_rel_detail, converting prices by the currency ratio. Each insert skips
    ''' revision numbers already present, so a rerun adds only new orders.
    ''' </summary>
    Private Sub MigrateV2SalesOrder(ByRef _sqlcommand As SqlClient.SqlCommand, ByRef _sqlconn As SqlClient.SqlConnection)

        Dim result As Integer = 0

        ' The columns are added only when missing, so the routine can run again on the same
        ' database.
        If IsColumnExists(_sqlconn, "sales_order", "latest_rev_no", False) = False Then
            AlterTable(_sqlconn, "sales_order", "latest_rev_no", "bigint", -1, False)
        End If

        If IsColumnExists(_sqlconn, "sales_order", "new_sales_order_no", False) = False Then
            AlterTable(_sqlconn, "sales_order", "new_sales_order_no", "nvarchar(50)", -1, False)
        End If

        If IsColumnExists(_sqlconn, "sales_order", "convert_sales", False) = False Then
            AlterTable(_sqlconn, "sales_order", "convert_sales", "nvarchar(10)", -1, False)
        End If

        _sqlcommand.CommandText = "update sales_order set convert_sales='not yet' where convert_sales IS NULL;"
        _sqlcommand.ExecuteNonQuery()

        _sqlcommand.CommandText = "select sales_order_no from sales_order where latest_rev_no IS NULL;"
        Dim reader As SqlClient.SqlDataReader
        reader = _sqlcommand.ExecuteReader()

        Dim sol As New ArrayList

        ' The numbers are read into a list and the reader is closed before cmd runs, because the
        ' connection cannot run another command while the reader is still open.
        If reader.HasRows Then
            Dim cmd As New SqlClient.SqlCommand

            cmd.Connection = _sqlconn
            While (reader.Read())
                sol.Add(reader.GetString(0))
            End While
            reader.Close()
            For Each rowentry As String In sol
                ' Each order takes the sequence value plus one, and then the sequence is
                ' increased. With the sequence at 100, orders A and B get revisions 101 and 102
                ' and the sequence ends at 102; A's new number is 'v2-SO-A'.
                cmd.CommandText = "update sales_order set latest_rev_no= (select sequence_id from sequences where seq='rev_no') + 1, new_sales_order_no = 'v2-SO-' + sales_order_no where sales_order_no=@sales_order_no;"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@sales_order_no", rowentry)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "update sequences set sequence_id  = sequence_id + 1 where seq='rev_no';"
                cmd.ExecuteNonQuery()
            Next
        Else : reader.Close()
        End If

        ' Adds one master row per new order number; the NOT IN check keeps a rerun from adding the
        ' same number twice.
        _sqlcommand.CommandText = "insert into sales_order_master (so_no, company_id, latest_rev_no) select new_sales_order_no, company_id, latest_rev_no from sales_order where new_sales_order_no not in (select so_no from sales_order_master);"
        _sqlcommand.ExecuteNonQuery()

        ' Builds revision '1.0' of each header. Status 4 stays 4, statuses 14 and 22 become 1, and
        ' anything else becomes 3. cust_code is the first customer with the same name, or NULL if
        ' none exists. ship_address fills both bill_to and ship_to, and c_ratio is 1.
        _sqlcommand.CommandText = " insert into sales_order_rev_rel (sales_order_idx, rev_txn_no, revision_no, status_id, txn_datetime, creator_user, modified_user, modified_datetime, cust_code, cust_name, " & _
 " bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, request_delivery, price_scheme, tax_scheme_id, remark, delivery_charges, " & _
 " less_deposit, net_amount, company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, " & _
 " reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, txn_tax_amount, c_ratio)" & _
" select sales_order_master.idx, sales_order_master.latest_rev_no, " & _
 " '1.0', case when sales_order.status_id = 4 then 4 when sales_order.status_id = 14 then 1 when sales_order.status_id = 22 then 1 else 3 end  , sales_order.create_datetime, sales_order.creator_user, sales_order.update_user, sales_order.update_datetime, " & _
 " (select top 1 cust_code from customer where customer.cust_name = sales_order.cust_name) as cust_code, sales_order.cust_name, " & _
 " sales_order.ship_address, sales_order.attend_to, sales_order.fax, sales_order.tel, sales_order.cust_po_no, sales_order.payment_term, sales_order.sales_person, sales_order.currency, sales_order.ship_address, 0,  " & _
  "null, null, null, remark, null, sales_order.deposit_amount, sales_order.net_amount, sales_order.company_id, sales_order.reserve_column1, sales_order.reserve_column2, sales_order.reserve_column3, " & _
 " sales_order.reserve_column4, sales_order.reserve_column5, sales_order.reserve_column6, sales_order.reserve_column7, sales_order.reserve_column8, null, " & _
 " null, null, null, sales_order.reserve_column13, sales_order.reserve_column14, " & _
 " sales_order.reserve_column15, null, 1" & _
" from sales_order inner join sales_order_master on (sales_order.new_sales_order_no = sales_order_master.so_no) " & _
 " where sales_order_master.latest_rev_no not in (select rev_txn_no from sales_order_rev_rel) ;"
        result = _sqlcommand.ExecuteNonQuery

        ' When the column is new, every existing row is marked 'T', so the NULL rows after the
        ' next insert are exactly the lines added in this run.
        If IsColumnExists(_sqlconn, "sales_order_rev_rel_detail", "convert_done", False) = False Then
            AlterTable(_sqlconn, "sales_order_rev_rel_detail", "convert_done", "NVARCHAR(30)", -1, False)
            _sqlcommand.CommandText = " UPDATE sales_order_rev_rel_detail set convert_done = 'T'; "
            _sqlcommand.ExecuteNonQuery()
        End If

        ' item_id is NULL when the item code has no item_master row for the company. The ratio is
        ' taken from a conversion whose range covers the order's creation time, from the start of
        ' from_date's day to the end of to_date's day; a rate covering the 3rd to the 5th matches
        ' any time on the 5th. That subquery must match at most one row, and NULL is stored when
        ' none matches.
        _sqlcommand.CommandText = " insert into sales_order_rev_rel_detail (rev_txn_no, item_id, uom, qty, item_price, discount, line_total, delivery_qty, bal_to_pick, from_curr, to_curr, ratio, local_line_total, tax_scheme, tax_amount, reserve_col1, " & _
 " reserve_col2, reserve_col3, reserve_col4, reserve_col5, bal_to_invoice, bal_to_pack, returned_qty, moredesc)" & _
" select sales_order.latest_rev_no, item_master.id, sales_order_detail.uom, " & _
  " sales_order_detail.required_qty, sales_order_detail.unit_price, " & _
  " sales_order_detail.discount, sales_order_detail.line_total, sales_order_detail.delivered_qty, 0, " & _
  " (select id from chronos_currency where currency_code=sales_order.currency), " & _
 " (select id from chronos_currency where currency_code = chronos_system.currency_code)," & _
 " (Select ratio from chronos_currency_conversion a inner join chronos_currency b on " & _
 " (a.from_curr=b.id) inner join chronos_currency c on (a.to_curr=c.id) where b.currency_code=sales_order.currency and c.currency_code=chronos_system.currency_code and " & _
 " a.company_id=sales_order.company_id and sales_order.create_datetime >= dateadd(dd, 0, datediff(dd, 0, a.from_date)) and sales_order.create_datetime < dateadd(dd, 1, datediff(dd, 0, a.to_date))),  " & _
 " sales_order_detail.line_total, null, null, null, null, null, null, null, 0, 0, 0, null" & _
" from sales_order inner join sales_order_detail on (sales_order.sales_order_no = sales_order_detail.sales_order_no) " & _
 " inner join chronos_system on (chronos_system.company_id = sales_order.company_id) left join item_master on (item_master.item_code = sales_order_detail.item_code and item_master.company_id = sales_order.company_id) " & _
 " where sales_order.latest_rev_no not in (select rev_txn_no from sales_order_rev_rel_detail)  "
        result = _sqlcommand.ExecuteNonQuery

        ' Every SET expression reads the row as it was before this update, so line_total is the
        ' unconverted item_price times qty, and local_line_total takes the old line_total.
        ' item_price is divided by the ratio, so 50 with ratio 4 becomes 12.5. A ratio of 0, or a
        ' NULL one (no rate matched), counts as 1 and keeps item_price. Only rows with convert_done
        ' NULL are touched, which means only the rows inserted in this run.
        _sqlcommand.CommandText = " Update sales_order_rev_rel_detail set item_price = item_price / (case when isnull(ratio, 0) = 0 then 1 else ratio end) , line_total = item_price * qty, local_line_total = line_total where convert_done IS NULL; "
        _sqlcommand.ExecuteNonQuery()
        ' The marker column is dropped so the next run adds it again and marks all existing rows
        ' before inserting new ones.
        If IsColumnExists(_sqlconn, "sales_order_rev_rel_detail", "convert_done", False) Then
            DropColumn(_sqlconn, "sales_order_rev_rel_detail", "convert_done", False)
        End If

    End Sub

#End Region

End Class

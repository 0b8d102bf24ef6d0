' Upgrades legacy picking and invoice data in the destination database into a revision-based sales
' schema. Each legacy row is given a revision number from the shared 'rev_no' row of the sequences
' table and a 'v2-' prefixed number. It is then copied into a master table, a revision header
' table and a revision detail table. The picking method runs first so that picking.sales_order_no
' exists and is filled before invoices join through it. Both methods run their statements on the
' caller's connection and close each reader before the next statement, because a connection
' normally allows only one open reader. Rows whose revision number is already in a target table
' are skipped.
Imports Chronos.EStockCard.clsDatabaseTools
Imports Chronos.EStockCard.clsGeneralTools

Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Version 4"

#Region "Upgrade Sales"

    ''' <summary>
    ''' Steps must stay in this order: columns are added before they are filled, revision numbers
    ''' before the master insert keys on them, the master before the revision header joins it by
    ''' picking_no, and the detail rows before their line numbering.
    ''' </summary>
    Private Sub MigrateV2SalesPicking(ByRef _sqlcommand As SqlClient.SqlCommand, _
                                      ByRef _sqlconn As SqlClient.SqlConnection)
        ' Add column picking.latest_rev_no 
        If Not IsColumnExists(_sqlconn, "picking", "latest_rev_no", False) Then
            ' Each column is added only when missing, so the migration can run again on a partly
            ' upgraded database without failing on a duplicate column.
            AlterTable(_sqlconn, "picking", "latest_rev_no", "bigint")
        End If

        ' Add column picking.picking_no 
        If Not IsColumnExists(_sqlconn, "picking", "picking_no", False) Then
            AlterTable(_sqlconn, "picking", "picking_no", "nvarchar(30)")
        End If

        ' Add column picking.convert_sales 
        If Not IsColumnExists(_sqlconn, "picking", "convert_sales", False) Then
            AlterTable(_sqlconn, "picking", "convert_sales", "nvarchar(10)")
        End If

        ' Set picking.Convert_Sales from null to 'not yet'
        _sqlcommand.CommandText = "update picking set convert_sales='not yet' where convert_sales IS NULL;"
        ' Only rows still null are set, so a picking already marked with another conversion state
        ' keeps it.
        _sqlcommand.ExecuteNonQuery()

        ' Set picking.latest_rev_no with rev_no and increament one
        ' Set picking.picking_no with 'v2-PICK-' + txn_no
        _sqlcommand.CommandText = "select txn_no from picking where latest_rev_no IS NULL;"
        ' Only pickings without a revision number are picked up, so a second run does not renumber
        ' or re-prefix rows that were already migrated.
        Dim _reader As SqlClient.SqlDataReader = _sqlcommand.ExecuteReader()

        If _reader.HasRows Then
            Dim _sqlcmd As New SqlClient.SqlCommand
            _sqlcmd.Connection = _sqlconn
            ' The transaction numbers are buffered in full and the reader is closed before any
            ' update runs, since the updates share the connection.
            Dim arrayPickingTxnNo As New ArrayList()
            While _reader.Read()
                ' txn_no is read as an integer and kept as text because it is pasted into the
                ' update's SQL string below.
                arrayPickingTxnNo.Add(CStr(_reader.GetInt32(0)))
            End While
            _reader.Close()

            For Each _pickingTxnNo As String In arrayPickingTxnNo
                ' The picking gets the current sequence value plus one. For example, with
                ' sequence_id 500 and txn_no 37, latest_rev_no becomes 501 and picking_no becomes
                ' 'v2-PICK-37'.
                _sqlcmd.CommandText = "update picking set latest_rev_no= (select sequence_id from sequences where seq='rev_no') + 1, picking_no = 'v2-PICK-' + convert(nvarchar(20), txn_no) where txn_no='" & _pickingTxnNo & "';"
                _sqlcmd.ExecuteNonQuery()

                ' The sequence is moved to the value just assigned, so the next picking gets 502
                ' and later users of 'rev_no' continue after the migrated range.
                _sqlcmd.CommandText = "update sequences set sequence_id  = sequence_id + 1 where seq='rev_no';"
                _sqlcmd.ExecuteNonQuery()
            Next
        Else
            _reader.Close()
        End If

        ' Insert picking to sales_picking_master
        _sqlcommand.CommandText = "insert into sales_picking_master (picking_no, company_id, latest_rev_no) " _
                & "select picking_no, company_id, latest_rev_no from picking " _
                & "where picking.latest_rev_no not in (select latest_rev_no from sales_picking_master);"
        ' This creates one master row per picking whose revision number is not yet in the master.
        ' The master's idx is later stored as picking_no_idx in the revision header.
        _sqlcommand.ExecuteNonQuery()

        ' Add column picking.cust_name
        If Not IsColumnExists(_sqlconn, "picking", "cust_name", False) Then
            AlterTable(_sqlconn, "picking", "cust_name", "NVARCHAR(400) ")
        End If

        ' Update picking.cust_name
        _sqlcommand.CommandText = " UPDATE picking set cust_name = picking_detail.cust_name " _
                & "from picking_detail where picking_detail.txn_no = picking.txn_no;"
        ' UPDATE ... FROM takes the name from a picking_detail row with the same txn_no. When
        ' several detail rows match, SQL Server uses one of them, and pickings with no detail row
        ' keep null.
        _sqlcommand.ExecuteNonQuery()

        ' Add column picking.sales_order_no
        If Not IsColumnExists(_sqlconn, "picking", "sales_order_no", False) Then
            AlterTable(_sqlconn, "picking", "sales_order_no", "NVARCHAR(200) ")
        End If

        ' Update picking.sales_order_no
        _sqlcommand.CommandText = " UPDATE picking set sales_order_no = picking_detail.sales_order_no " _
                & "from picking_detail where picking_detail.txn_no = picking.txn_no;"
        ' This is filled the same way as cust_name. The value is used below to join the legacy
        ' sales order, which supplies the customer and reserve fields.
        _sqlcommand.ExecuteNonQuery()

        ' Insert picking to sales_picking_rev_rel
        _sqlcommand.CommandText = " insert into sales_picking_rev_rel (picking_no_idx, rev_txn_no, revision_no, txn_task_id, " _
        & " status_id, txn_datetime, creator_user, modified_user, modified_datetime, cust_code, cust_name, " _
        & " bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, remark, company_id, pick_by, " _
        & "priority, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, " _
        & " reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15) " _
        & "select sales_picking_master.idx, sales_picking_master.latest_rev_no, " _
        & " '1.0', null , " _
        & " case when picking.status_id = 4 then 4 when picking.status_id = 14 then 1 when picking.status_id = 22 then 1 else 3 end , " _
        & "picking.create_datetime, picking.creator_user, picking.update_user, picking.update_datetime, " _
        & " (select top 1 cust_code from customer where customer.cust_name = sales_order.cust_name) as cust_code, sales_order.cust_name, " _
        & " sales_order.ship_address, sales_order.attend_to, sales_order.fax, " _
        & " sales_order.tel, sales_order.cust_po_no, sales_order.payment_term, sales_order.sales_person, " _
        & " sales_order.currency, sales_order.ship_address, 0 , " _
        & " picking.remark, sales_order.company_id, picking.creator_user, picking.priority, sales_order.reserve_column1, sales_order.reserve_column2, sales_order.reserve_column3, " _
        & " sales_order.reserve_column4, sales_order.reserve_column5, sales_order.reserve_column6, sales_order.reserve_column7, sales_order.reserve_column8, null, " _
        & " null, null, null, sales_order.reserve_column13, sales_order.reserve_column14, " _
        & " sales_order.reserve_column15 " _
        & "from sales_picking_master inner join picking on (picking.picking_no = sales_picking_master.picking_no) " _
        & "left join sales_order on " _
        & " (sales_order.sales_order_no = picking.sales_order_no) " _
        & "where sales_picking_master.latest_rev_no not in (select rev_txn_no from sales_picking_rev_rel) ;"
        ' This writes one revision '1.0' header per master row, with rev_txn_no equal to the
        ' master's latest_rev_no. Legacy status 4 stays 4, 14 and 22 become 1, and any other value
        ' becomes 3, so status 22 maps to 1. cust_code is the first customer whose name equals the
        ' sales order's. The sales order is left-joined, so a picking without a matching order
        ' still gets a header with null customer fields. ship_address fills both bill_to and
        ' ship_to.
        _sqlcommand.ExecuteNonQuery()

        ' Insert picking_detail to sales_picking_rev_rel_detail
        _sqlcommand.CommandText = " insert into sales_picking_rev_rel_detail (rev_txn_no, status_id, so_no, so_rev_txn_no, item_id, item_desc, required_qty, required_uom, total_pick_qty, bal_to_deliver, " _
        & " bal_to_invoice, bal_to_pack, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, serial_no, stock_item_code, lct_code, stock_uom, reserve_qty, " _
        & " actual_qty, release_by, lot_no, batch_no, expiry_date, produce_date, company_id, stock_pack, ratio, item_type, out_reserve_col1, out_reserve_col2, out_reserve_col3, " _
        & " out_reserve_col4, out_reserve_col5, out_reserve_col6, out_reserve_col7, out_reserve_col8, out_reserve_col9, out_reserve_col10, wo_no, moredesc) " _
        & " select sales_picking_master.latest_rev_no, null, sales_order_master.so_no, sales_order_master.latest_rev_no, item_master.id, item_master.item_desc, " _
        & " case when picking_detail.serial_no IS NULL then picking_detail.required_qty else 0 end, case when picking_detail.serial_no IS NULL then picking_detail.default_uom else '' end, " _
        & " case when picking_detail.serial_no IS NULL then picking_detail.required_qty else 0 end, 0, case when picking_detail.serial_no IS NULL then 0 else picking_detail.pick_qty end, " _
        & " 0, null, null, null, null, null, case when picking_detail.serial_no IS NULL then '' else picking_detail.serial_no end, case when picking_detail.serial_no IS NULL then '' else stock.item_code end, " _
        & " case when picking_detail.serial_no IS NULL then '' else picking_detail.lct_code end, case when picking_detail.serial_no IS NULL then '' else picking_detail.stock_uom end, " _
        & " case when picking_detail.serial_no IS NULL then '' else picking_detail.pick_qty end, case when picking_detail.serial_no IS NULL then '' else picking_detail.pick_qty end, " _
        & "  case when picking_detail.serial_no IS NULL then '' else picking.creator_user end, case when picking_detail.serial_no IS NULL then '' else stock.lot_no end, " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.batch_no end, case when picking_detail.serial_no IS NULL then '' else stock.expiry_date end, " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.produce_date end, picking.company_id, case when picking_detail.serial_no IS NULL then '' else stock.packing end, " _
        & " case when picking_detail.serial_no IS NULL then '' else picking_detail.ratio end, 'INVENTORY', case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col1 end, " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col2 end, case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col3 end,  " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col4 end, case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col5 end, " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col6 end, case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col7 end,  " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col8 end, case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col9 end, " _
        & " case when picking_detail.serial_no IS NULL then '' else stock.out_reserve_col10 end, '','' from picking inner join picking_detail on (picking.txn_no = picking_detail.txn_no) " _
        & " inner join sales_picking_master on (sales_picking_master.picking_no = picking.picking_no) " _
        & "  left join sales_order on (sales_order.sales_order_no = picking.sales_order_no) left join sales_order_master on (sales_order_master.so_no = sales_order.new_sales_order_no) " _
        & " left join stock on (stock.serial_no = picking_detail.serial_no) left join item_master on (picking_detail.item_code = item_master.item_code and picking.company_id = item_master.company_id) " _
        & " where sales_picking_master.latest_rev_no not in (select rev_txn_no from sales_picking_rev_rel_detail); "
        ' This writes one row per picking_detail line. A line without a serial number keeps its
        ' required quantity and uom, and its stock fields are blank. A serial-numbered line gets
        ' zero required quantity, its pick_qty as balance and reserve quantity, and lot, batch,
        ' dates and reserve columns from the stock row with the same serial number. item_type is
        ' always 'INVENTORY'.
        Dim i As Integer = _sqlcommand.ExecuteNonQuery()

        ' update v2 sales_picking_rev_rel_detail
        Dim sqlReader As SqlClient.SqlDataReader
        Dim data As New DataSet

        ' Only rows not yet numbered are read. Ordering by the grouping key keeps rows that share
        ' rev_txn_no, so_no, so_rev_txn_no and item_id adjacent, which the loop below needs.
        _sqlcommand.CommandText = "select rev_txn_no, so_no, so_rev_txn_no, item_id, serial_no from sales_picking_rev_rel_detail where txn_no is NULL order by rev_txn_no, so_no, so_rev_txn_no, item_id "
        sqlReader = _sqlcommand.ExecuteReader()

        If (sqlReader.HasRows) Then

            data.Tables.Add()
            data.Tables.Item(0).Load(sqlReader)
            sqlReader.Close()

            ' An empty revTxnNumber marks that no row has been seen yet, so the first row always
            ' opens a new group.
            Dim revTxnNumber As String = String.Empty
            Dim soNumber As String = String.Empty
            Dim soRevTxnNo As String = String.Empty
            Dim itemID As String = String.Empty

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = _sqlconn

            Dim sortNumber As Integer = 0
            Dim row As Integer
            ' sortNumber goes up by one each time the key changes and is not reset per revision.
            ' For example, keys (501,SO1,10,7), (501,SO1,10,7), (501,SO1,10,8) and (502,SO2,11,7)
            ' get txn_no 1, 1, 2 and 3. Serial numbers are not part of the key, so serialised
            ' lines of the same item share a number.
            For row = 0 To data.Tables(0).Rows.Count - 1
                If (revTxnNumber.Trim() = String.Empty) Then
                    revTxnNumber = GetString(data.Tables(0).Rows(row).Item("rev_txn_no"))
                    soNumber = GetString(data.Tables(0).Rows(row).Item("so_no"))
                    soRevTxnNo = GetString(data.Tables(0).Rows(row).Item("so_rev_txn_no"))
                    itemID = GetString(data.Tables(0).Rows(row).Item("item_id"))
                    sortNumber = sortNumber + 1
                ElseIf (revTxnNumber <> GetString(data.Tables(0).Rows(row).Item("rev_txn_no"))) OrElse (soNumber <> GetString(data.Tables(0).Rows(row).Item("so_no"))) OrElse (soRevTxnNo <> GetString(data.Tables(0).Rows(row).Item("so_rev_txn_no"))) OrElse (itemID <> GetString(data.Tables(0).Rows(row).Item("item_id"))) Then
                    revTxnNumber = GetString(data.Tables(0).Rows(row).Item("rev_txn_no"))
                    soNumber = GetString(data.Tables(0).Rows(row).Item("so_no"))
                    soRevTxnNo = GetString(data.Tables(0).Rows(row).Item("so_rev_txn_no"))
                    itemID = GetString(data.Tables(0).Rows(row).Item("item_id"))
                    sortNumber = sortNumber + 1
                End If

                sqlCmd.Parameters.Clear()
                ' An empty so_no or item_id is treated as a database null. Separate statements use
                ' "is null" because an "=" comparison with null never matches a row.
                If (soNumber.Trim() = String.Empty) Then
                    If (itemID.Trim() = String.Empty) Then
                        sqlCmd.CommandText = "update sales_picking_rev_rel_detail set txn_no=" & sortNumber _
                            & " where rev_txn_no=" & revTxnNumber & " and so_no is null and so_rev_txn_no is null and item_id is null;"
                    Else
                        ' In this branch the item id is compared as a number and the sales order
                        ' fields must both be null.
                        sqlCmd.CommandText = "update sales_picking_rev_rel_detail set txn_no=" & sortNumber _
                            & " where rev_txn_no=" & revTxnNumber & " and so_no is null and so_rev_txn_no is null and item_id=" & itemID & ";"
                    End If
                Else
                    ' so_no is passed as a parameter because it is text. The other key values are
                    ' numeric and are written into the SQL string directly.
                    sqlCmd.CommandText = "update sales_picking_rev_rel_detail set txn_no=" & sortNumber _
                        & " where rev_txn_no=" & revTxnNumber & " and so_no=@so_no and so_rev_txn_no=" & soRevTxnNo & " and item_id" & If(itemID.Trim() = String.Empty, " is null", "=" & itemID) & ";"
                    sqlCmd.Parameters.AddWithValue("@so_no", soNumber)
                End If
                ' Each update numbers every row with the current key, not just the row being read.
                i = sqlCmd.ExecuteNonQuery()
            Next

            ' This runs after the loop because the loop groups rows by these fields. It clears the
            ' sales order and item link on every row in the table with a non-empty serial number,
            ' not only the rows numbered here. Non-serial lines were inserted with an empty
            ' serial_no, so they keep their links.
            sqlCmd.CommandText = " update sales_picking_rev_rel_detail set so_no  =null, so_rev_txn_no = null, item_id = null, item_desc = null where serial_no <> ''; "
            sqlCmd.ExecuteNonQuery()
        Else
            sqlReader.Close()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the picking migration for invoices. It relies on picking.sales_order_no, which it
    ''' adds and fills only when the picking migration has not already done so.
    ''' </summary>
    Private Sub MigrateV2SalesInvoice(ByRef _sqlcommand As SqlClient.SqlCommand, _
                                      ByRef _sqlconn As SqlClient.SqlConnection)
        ' Add column picking_invoice.latest_rev_no 
        If Not IsColumnExists(g_DestDbsetting, "picking_invoice", "latest_rev_no") Then
            AlterTable(_sqlconn, "picking_invoice", "latest_rev_no", "bigint ")
        End If

        ' Add column picking_invoice.convert_sales_invoice 
        If Not IsColumnExists(_sqlconn, "picking_invoice", "convert_sales_invoice", False) Then
            AlterTable(_sqlconn, "picking_invoice", "convert_sales_invoice", "nvarchar(10)")
        End If

        ' Set Convert_Sales_invoice from null to 'not yet'
        _sqlcommand.CommandText = "update picking_invoice set convert_sales_invoice='not yet' where convert_sales_invoice IS NULL;"
        ' Only null markers are replaced, so invoices already flagged keep their state.
        _sqlcommand.ExecuteNonQuery()

        ' Add column picking_invoice.convert_sales_do 
        If Not IsColumnExists(_sqlconn, "picking_invoice", "convert_sales_do", False) Then
            AlterTable(_sqlconn, "picking_invoice", "convert_sales_do", "nvarchar(10)")
        End If

        ' Set picking_invoice.convert_sales_do from null to 'not yet'
        _sqlcommand.CommandText = "update picking_invoice set convert_sales_do='not yet' where convert_sales_do IS NULL;"
        ' This follows the same rule as convert_sales_invoice. The two markers are set
        ' independently, so each can later change on its own.
        _sqlcommand.ExecuteNonQuery()

        ' Only invoices without a revision number are selected, so invoices numbered and prefixed
        ' in an earlier run are left alone.
        _sqlcommand.CommandText = "select invoice_no from picking_invoice where latest_rev_no IS NULL;"
        Dim _reader As SqlClient.SqlDataReader = _sqlcommand.ExecuteReader()

        If _reader.HasRows Then
            Dim _sqlcmd = New SqlClient.SqlCommand
            _sqlcmd.Connection = _sqlconn
            Dim arrayInvoiceNo As New ArrayList()
            While _reader.Read()
                ' invoice_no is read as text and matched through a parameter below, because
                ' invoice numbers are not numeric.
                arrayInvoiceNo.Add(_reader.GetString(0))
            End While
            _reader.Close()

            For Each _invoiceNo As String In arrayInvoiceNo
                ' The row is found by its unprefixed number and gets both a revision number and
                ' the prefix. For example, 'INV001' with sequence_id 700 becomes 'v2-INV001' with
                ' latest_rev_no 701. Its non-null revision number keeps it out of later runs.
                _sqlcmd.CommandText = "update picking_invoice set latest_rev_no= (select sequence_id from sequences where seq='rev_no') + 1, invoice_no='v2-' + invoice_no where invoice_no=@invoice_no;"
                _sqlcmd.Parameters.Clear()
                _sqlcmd.Parameters.AddWithValue("@invoice_no", _invoiceNo)
                _sqlcmd.ExecuteNonQuery()

                _sqlcmd.CommandText = "update sequences set sequence_id  = sequence_id + 1 where seq='rev_no';"
                ' The sequence advances by one per invoice, as in the picking migration, so
                ' invoices and pickings draw from one shared number range.
                _sqlcmd.ExecuteNonQuery()
            Next
        Else
            _reader.Close()
        End If

        ' update  sales_invoice_master
        _sqlcommand.CommandText = "insert into sales_invoice_master (invoice_no, company_id, latest_rev_no) " _
            & "select invoice_no, company_id, latest_rev_no from picking_invoice " _
            & "where picking_invoice.latest_rev_no not in (select latest_rev_no from sales_invoice_master) ;"
        ' This creates one master row per invoice whose revision number is not yet in
        ' sales_invoice_master. The header insert below joins back to it by invoice_no.
        Dim _i As Integer = _sqlcommand.ExecuteNonQuery()

        ' Add column picking.sales_order_no
        If Not IsColumnExists(g_DestDbsetting, "picking", "sales_order_no") Then
            ' When the column already exists, the fill is skipped too. It relies on the picking
            ' migration having filled the values.
            AlterTable(_sqlconn, "picking", "sales_order_no", "NVARCHAR(200) ")

            ' Update picking.sales_order_no
            _sqlcommand.CommandText = " UPDATE picking set sales_order_no = picking_detail.sales_order_no " _
                & "from picking_detail where picking_detail.txn_no = picking.txn_no;"
            _sqlcommand.ExecuteNonQuery()
        End If

        ' update sales_invoice_rev_rel    
        _sqlcommand.CommandText = " insert into sales_invoice_rev_rel (invoice_no_idx, rev_txn_no, revision_no, status_id, " _
            & "txn_datetime, creator_user, modified_user, modified_datetime, multiple_cust, cust_code, cust_name, " _
            & " bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, company_id, " _
            & "remark, invoice_date, less_deposit, receive_amount, delivery_charges, net_amount,  " _
            & " reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9, " _
            & " reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, multiple_sono, txn_tax_amount, payment_due_date, " _
            & "txn_tax_scheme, c_ratio) " _
            & " select sales_invoice_master.idx, sales_invoice_master.latest_rev_no, " _
            & " '1.0', 3 , picking_invoice.create_datetime, picking_invoice.creator_user, picking_invoice.update_user, picking_invoice.update_datetime, " _
            & "null, " _
            & " (select top 1 cust_code from customer where customer.cust_name = sales_order.cust_name)  as cust_code, sales_order.cust_name, " _
            & " sales_order.ship_address, sales_order.attend_to, sales_order.fax, sales_order.tel, sales_order.cust_po_no, " _
            & "sales_order.payment_term, sales_order.sales_person, sales_order.currency, sales_order.ship_address, " _
            & " 0, sales_order.company_id, sales_order.remark, picking_invoice.create_datetime, sales_order.deposit_amount, " _
            & "sales_order.net_amount, 0, sales_order.net_amount, sales_order.reserve_column1, sales_order.reserve_column2, sales_order.reserve_column3, " _
            & " sales_order.reserve_column4, sales_order.reserve_column5, sales_order.reserve_column6, sales_order.reserve_column7, sales_order.reserve_column8, null, " _
            & " null, null, null, sales_order.reserve_column13, sales_order.reserve_column14, " _
            & " sales_order.reserve_column15, null, null, null, null, "
        ' The ratio converts the order currency to the company's system currency, using the rate
        ' whose from/to dates cover the invoice creation time, taken as whole days, so an invoice
        ' made at 10:00 on the to_date day is inside. No matching rate gives a null ratio, and
        ' more than one makes the scalar subquery fail the whole insert.
        _sqlcommand.CommandText &= "(Select ratio from chronos_currency_conversion a inner join chronos_currency b on  " _
            & "(a.from_curr=b.id) inner join chronos_currency c on (a.to_curr=c.id) where b.currency_code=sales_order.currency " _
            & "and c.currency_code=chronos_system.currency_code and  a.company_id=sales_order.company_id and picking_invoice.create_datetime >= dateadd(dd, 0, datediff(dd, 0, a.from_date)) and picking_invoice.create_datetime < dateadd(dd, 1, datediff(dd, 0, a.to_date)))  " _
            & " from picking_invoice inner join sales_invoice_master on (picking_invoice.invoice_no= sales_invoice_master.invoice_no) " _
            & "inner join picking on (picking.txn_no = picking_invoice.picking_txn_no) " _
            & " left join sales_order on (picking.sales_order_no = sales_order.sales_order_no)  " _
            & "left join chronos_system on (chronos_system.company_id = picking_invoice.company_id) where picking_invoice.latest_rev_no " _
            & "not in (select rev_txn_no from sales_invoice_rev_rel) ;"
        ' This writes one revision '1.0' header with status 3 per invoice. It joins the invoice's
        ' picking, and left-joins the sales order and the company's system row. An invoice whose
        ' picking_txn_no matches no picking gets no header. invoice_date is the creation time, and
        ' net_amount fills both receive_amount and net_amount while delivery_charges is 0.
        _i = _sqlcommand.ExecuteNonQuery()

        ' update sales_invoice_rev_rel_detail
        _sqlcommand.CommandText = " insert into sales_invoice_rev_rel_detail (rev_txn_no, item_id, item_desc, qty, uom, unit_price, " _
            & "discount, line_total, from_curr, to_curr, ratio, local_line_total, tax_scheme,  " _
            & "delivery_date, company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, so_no, so_rev_txn_no, moredesc ) " _
            & " select picking_invoice.latest_rev_no, item_master.id, picking_invoice_detail.item_desc, " _
            & "picking_invoice_detail.delivered_qty, picking_invoice_detail.uom,  sales_order_detail.unit_price, sales_order_detail.discount, " _
            & "sales_order_detail.line_total, (select id from chronos_currency where currency_code=sales_order.currency), " _
            & " (select id from chronos_currency where currency_code = chronos_system.currency_code), "

        ' This uses the same rate lookup as the header, but takes the company from the invoice
        ' rather than the sales order. from_curr and to_curr are the currency ids of the order and
        ' of the system currency.
        _sqlcommand.CommandText &= "(Select ratio from chronos_currency_conversion a inner join chronos_currency b on  " _
            & "(a.from_curr=b.id) inner join chronos_currency c on (a.to_curr=c.id) where b.currency_code=sales_order.currency " _
            & "and c.currency_code=chronos_system.currency_code and  a.company_id=picking_invoice.company_id and picking_invoice.create_datetime >= dateadd(dd, 0, datediff(dd, 0, a.from_date)) and picking_invoice.create_datetime < dateadd(dd, 1, datediff(dd, 0, a.to_date))),  " _
            & " sales_order_detail.line_total, null, picking_invoice.delivery_date, sales_order.company_id, null, null, null, null, null, " _
            & "sales_order.new_sales_order_no, sales_order_master.latest_rev_no, '' " _
            & "  from picking_invoice inner join picking on (picking_invoice.picking_txn_no = picking.txn_no) " _
            & " inner join picking_invoice_detail on (picking_invoice_detail.picking_txn_no = picking.txn_no) " _
            & " inner join sales_order on  " _
            & " (sales_order.sales_order_no = picking.sales_order_no) " _
            & " inner join sales_order_master on (sales_order_master.so_no = sales_order.new_sales_order_no) " _
            & " inner join sales_order_detail on (sales_order_detail.sales_order_no = sales_order.sales_order_no and sales_order_detail.item_code = picking_invoice_detail.item_code " _
            & "and sales_order_detail.uom = picking_invoice_detail.uom) " _
            & " inner join item_master on (item_master.item_code = picking_invoice_detail.item_code " _
            & "and item_master.company_id = picking_invoice.company_id)   " _
            & "inner join chronos_system on (chronos_system.company_id = sales_order.company_id) where picking_invoice.latest_rev_no " _
            & "not in (select rev_txn_no from sales_invoice_rev_rel_detail)  "
        ' Every join here is an inner join. An invoice line is migrated only when its sales order,
        ' sales order master, an order line with the same item code and uom, the item and the
        ' system row all exist. Each matching order line yields its own row. line_total is copied
        ' unconverted into local_line_total.
        _i = _sqlcommand.ExecuteNonQuery()
    End Sub

#End Region

#End Region

End Class

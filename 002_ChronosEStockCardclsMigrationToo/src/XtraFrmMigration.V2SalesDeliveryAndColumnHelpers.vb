' Moves picking and picking-invoice data into the sales delivery order master, revision and
' revision-detail tables. It also adds cost columns to item_uom and fills them from item_sub, and
' holds the schema helpers those steps call. MigrateV2SalesDelivery runs in a fixed order: it adds
' the revision columns, numbers each invoice from the rev_no sequence, then fills master, revision
' and detail rows, each joining on values the step before wrote. Each insert skips revision
' numbers already present, so a rerun adds only new rows. The helpers take either a DBsetting or a
' raw connection, and OpenConnection chooses whether they open and close it themselves or use the
' caller's open connection.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns

Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Expects _sqlconn to be open already, since every helper call here passes False and leaves
    ''' the connection as it found it; IsColumnExists checks the destination setting's own
    ''' connection and opens it if it is closed.
    ''' </summary>
    Private Sub MigrateV2SalesDelivery(ByRef _sqlcommand As SqlCommand, _
                                        ByRef _sqlconn As SqlClient.SqlConnection)

        ' Check and alter destination table if required
        If Not IsColumnExists(g_DestDbsetting, "picking_invoice", "do_latest_rev_no", False) Then
            AlterTable(_sqlconn, "picking_invoice", "do_latest_rev_no", "bigint ", -1, False)
        End If

        If Not IsColumnExists(g_DestDbsetting, "picking_invoice", "new_do_no", False) Then
            AlterTable(_sqlconn, "picking_invoice", "new_do_no", "nvarchar(50) ", -1, False)
        End If

        Dim _affrows As Integer

        ' Only invoices not yet numbered are picked, so invoices numbered on an earlier run keep
        ' their revision number.
        _sqlcommand.CommandText = "select do_no from picking_invoice where do_latest_rev_no IS NULL;"
        Dim sdr As SqlClient.SqlDataReader = _sqlcommand.ExecuteReader
        If sdr.HasRows Then
            Dim sql1stCmd As New SqlClient.SqlCommand
            sql1stCmd.Connection = _sqlconn

            ' The do_no values are copied into a list and the reader is closed before any update,
            ' so no reader is left open while the updates run.
            Dim _doArrayList As New ArrayList
            While sdr.Read
                _doArrayList.Add(sdr.GetString(0))
            End While
            sdr.Close()

            For Each _do As String In _doArrayList

                ' Each invoice takes the current rev_no sequence plus one, and the next statement
                ' moves the sequence up to that value, so numbers run on without gaps: with
                ' sequence_id 100, the first invoice gets 101 and the second 102. If no rev_no row
                ' exists the subquery is NULL and do_latest_rev_no stays NULL. The 'v2-' value in
                ' new_do_no is the key Step 3 joins on.
                sql1stCmd.CommandText = "update picking_invoice set do_latest_rev_no= (select sequence_id from sequences where seq='rev_no') + 1, " _
                                      & "new_do_no='v2-' + do_no " _
                                      & "where do_no=@do_no;"
                ' Parameters are cleared on each pass because the same command object is reused
                ' for every invoice.
                sql1stCmd.Parameters.Clear()
                sql1stCmd.Parameters.AddWithValue("@do_no", _do)
                sql1stCmd.ExecuteNonQuery()

                'increment sequences
                sql1stCmd.CommandText = "update sequences set sequence_id  = sequence_id + 1 where seq='rev_no';"
                sql1stCmd.ExecuteNonQuery()
            Next

        Else
            sdr.Close()
        End If

        'Step 2. Populate sales_delivery_order_master table
        _sqlcommand.CommandText = "insert into sales_delivery_order_master (do_no, company_id, latest_rev_no) " _
                             & " select new_do_no, company_id, do_latest_rev_no " _
                               & "from picking_invoice " _
                               & "where picking_invoice.do_latest_rev_no not in (select latest_rev_no from sales_delivery_order_master) ;"

        ' Invoices whose revision number is already in the master table are left out, so running
        ' this again inserts only newly numbered invoices; the master idx that Step 3 reads
        ' belongs to the rows inserted here.
        _affrows = _sqlcommand.ExecuteNonQuery()

        ' we are using this to store old sales_order_no instead of picking_detail
        If Not IsColumnExists(g_DestDbsetting, "picking", "sales_order_no", False) Then
            ' The copy from picking_detail runs only in the same pass that adds the column, so
            ' existing rows are filled once; when a transaction has several detail rows, one of
            ' them supplies the value. Step 3 joins sales_order through this column, so it has to
            ' be filled before that insert.
            AlterTable(_sqlconn, "picking", "sales_order_no", "NVARCHAR(200) ", -1, False)

            ' Update data into new column 
            _sqlcommand.CommandText = " UPDATE picking set sales_order_no = picking_detail.sales_order_no " _
                                   & "from picking_detail " _
                                   & "where picking_detail.txn_no = picking.txn_no;"

            _sqlcommand.ExecuteNonQuery()
        End If



        ' Step 3. Populate sales_delivery_order_rev_rel table
        _sqlcommand.CommandText = " insert into sales_delivery_order_rev_rel " _
                                & "(do_no_idx, rev_txn_no, revision_no, status_id, txn_datetime, creator_user, modified_user, modified_datetime, multiple_cust, cust_code, cust_name,  " _
                                & "bill_to, contact, fax, tel, cust_po_no, pay_term, sales_rep, currency, ship_to, shiptosame, company_id, remark, multiple_sono,  " _
                                & "reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, reserve_col6, reserve_col7, reserve_col8, reserve_col9,  " _
                                & "reserve_col10, reserve_col11, reserve_col12, reserve_col13, reserve_col14, reserve_col15, delivery_date) " _
                                & " select sales_delivery_order_master.idx, sales_delivery_order_master.latest_rev_no, " _
                                & " '1.0', 3 , picking_invoice.create_datetime, picking_invoice.creator_user, picking_invoice.update_user, picking_invoice.update_datetime, null, " _
                                & " (select  top 1 cust_code from customer where customer.cust_name = sales_order.cust_name) as cust_code, sales_order.cust_name, " _
                                & " sales_order.ship_address, sales_order.attend_to, sales_order.fax, sales_order.tel, sales_order.cust_po_no, sales_order.payment_term, sales_order.sales_person, sales_order.currency, sales_order.ship_address, " _
                                & " 0, sales_order.company_id, sales_order.remark, null, " _
                                & " sales_order.reserve_column1, sales_order.reserve_column2, sales_order.reserve_column3, " _
                                & " sales_order.reserve_column4, sales_order.reserve_column5, sales_order.reserve_column6, sales_order.reserve_column7, sales_order.reserve_column8, null, " _
                                & " null, null, null, sales_order.reserve_column13, sales_order.reserve_column14, " _
                                & " sales_order.reserve_column15, picking_invoice.delivery_date " _
                                & " from picking_invoice " _
                                & "inner join sales_delivery_order_master on (picking_invoice.new_do_no= sales_delivery_order_master.do_no) " _
                                & "inner join picking on (picking.txn_no = picking_invoice.picking_txn_no) " _
                                & " left join sales_order on (picking.sales_order_no = sales_order.sales_order_no) " _
                                & "where picking_invoice.do_latest_rev_no not in (select rev_txn_no from sales_delivery_order_rev_rel) ;"

        ' Each revision row takes the master idx and its revision number, with revision '1.0' and
        ' status 3 fixed; bill_to and ship_to both take the order's ship address, and cust_code is
        ' the first customer whose name equals the order's. The left join keeps invoices whose
        ' picking has no matching sales order, leaving those columns NULL. Revisions already in
        ' the table are skipped.
        _affrows = _sqlcommand.ExecuteNonQuery()

        ' Step 4. Populate sales_delivery_order_rev_rel_detail table
        _sqlcommand.CommandText = " insert into sales_delivery_order_rev_rel_detail " _
                                & "(rev_txn_no, item_id, item_desc, qty, uom, serial_no, batch_no, lot_no, packing, expiry_date, produce_date,  " _
                                & " company_id, reserve_col1, reserve_col2, reserve_col3, reserve_col4, reserve_col5, moredesc) " _
                                & " select picking_invoice.do_latest_rev_no, item_master.id, picking_invoice_detail.item_desc, picking_detail.pick_qty, picking_detail.stock_uom, " _
                                & " picking_detail.serial_no, stock.batch_no, stock.lot_no, stock.packing, stock.expiry_date, stock.produce_date, picking_invoice.company_id, 0, 0, '', '', '', '' " _
                                & " from picking_invoice inner join picking on (picking_invoice.picking_txn_no = picking.txn_no) inner join " _
                                & " (select * from picking_detail where serial_no is not null) as picking_detail " _
                                & " on (picking_detail.txn_no = picking.txn_no) inner join picking_invoice_detail on " _
                                & "(picking_invoice_detail.item_code = picking_detail.item_code and picking_invoice_detail.uom = picking_detail.default_uom and picking_detail.serial_no IS NOT NULL) " _
                                & " left join stock on (stock.serial_no = picking_detail.serial_no)" _
                                & " left join item_master on (item_master.item_code = picking_detail.item_code and item_master.company_id = picking_invoice.company_id) " _
                                & "where picking_invoice.do_latest_rev_no not in (select rev_txn_no from sales_delivery_order_rev_rel_detail); "
        ' Only picking lines that have a serial number are copied here, each paired with invoice
        ' lines of the same item code and uom, with stock details found by serial number. Batch,
        ' lot and dates stay NULL when no stock row has that serial, and item_id stays NULL when
        ' no item of that code exists in the invoice's company.
        _affrows = _sqlcommand.ExecuteNonQuery()


        ' insert for item-only without serial no, unable to differentiate due to same item and uom repeat
        Dim sqlds As DataSet

        sqlds = New DataSet

        ' Rows still without idx are numbered next; the whole result is loaded into a DataTable so
        ' the reader is closed before the updates run.
        _sqlcommand.CommandText = "select rev_txn_no, item_id, uom, serial_no from sales_delivery_order_rev_rel_detail where idx is NULL"
        sdr = _sqlcommand.ExecuteReader
        ' The reader is closed on both branches before any other command runs.
        If sdr.HasRows Then
            sqlds.Tables.Add()
            sqlds.Tables(0).Load(sdr)
            sdr.Close()

            Dim _revTxnNo As String = String.Empty
            Dim _serialNo As String = String.Empty
            Dim _uom As String = String.Empty
            Dim _itemId As String = String.Empty

            Dim sql1stCmd As New SqlClient.SqlCommand
            sql1stCmd.Connection = _sqlconn

            Dim _idxCounter As Integer = 0
            ' The counter is not reset per revision, so idx values run on across all revisions:
            ' three pending rows from two revisions get 1, 2 and 3.
            For Intx As Integer = 0 To sqlds.Tables(0).Rows.Count - 1
                _idxCounter = _idxCounter + 1
                _revTxnNo = GetString(sqlds.Tables(0).Rows(Intx)("rev_txn_no"))

                _serialNo = GetString(sqlds.Tables(0).Rows(Intx)("serial_no"))
                _itemId = GetString(sqlds.Tables(0).Rows(Intx)("item_id"))
                _uom = GetString(sqlds.Tables(0).Rows(Intx)("uom"))

                sql1stCmd.Parameters.Clear()
                sql1stCmd.Parameters.AddWithValue("@uom", _uom)
                ' Rows are matched on revision, item, uom and serial. Rows that agree on all four
                ' get the same idx, with the last pass winning. A blank or whitespace serial is
                ' matched as serial_no='', and a missing item as item_id IS NULL.
                If _serialNo.Trim = String.Empty Then
                    ' rev_txn_no and item_id are written into the text unquoted, so they are used
                    ' as numeric values; uom and serial go in as parameters.
                    sql1stCmd.CommandText = "update sales_delivery_order_rev_rel_detail set idx=" & _idxCounter & " " _
                      & "where rev_txn_no=" & _revTxnNo & If(_itemId = String.Empty, " and item_id IS NULL", " and item_id=" & _itemId) & " and uom=@uom and serial_no='';"
                Else
                    sql1stCmd.Parameters.AddWithValue("@serial_no", _serialNo)
                    sql1stCmd.CommandText = "update sales_delivery_order_rev_rel_detail set idx=" & _idxCounter & " " _
                     & "where rev_txn_no=" & _revTxnNo & If(_itemId = String.Empty, " and item_id IS NULL", " and item_id=" & _itemId) & " and uom=@uom and serial_no=@serial_no;"
                End If

                _affrows = sql1stCmd.ExecuteNonQuery()

            Next

        Else
            sdr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds ten cost and cost-currency column pairs to item_uom in the source database where they
    ''' are missing, then copies them from item_sub into each item_uom row that has an item_sub row
    ''' with the same item_id. Each check and each add opens and closes the source connection on its
    ''' own.
    ''' </summary>
    Public Function MigrateItemPricingTable() As Boolean

        Dim _boolReturn As Boolean

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost1") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost1", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost1_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost1_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost2") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost2", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost2_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost2_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost3") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost3", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost3_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost3_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost4") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost4", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost4_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost4_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost5") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost5", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost5_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost5_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost6") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost6", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost6_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost6_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost7") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost7", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost7_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost7_currency", " NVARCHAR(50) ", -1)
        End If


        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost8") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost8", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost8_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost8_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost9") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost9", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost9_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost9_currency", " NVARCHAR(50) ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost10") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost10", " float ", -1)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "item_uom", "cost10_currency") Then
            AlterTable(g_SourceDbSetting, "item_uom", "cost10_currency", " NVARCHAR(50) ", -1)
        End If

        Dim _sqlstring As String

        _sqlstring = " Update item_uom set cost1=item_sub.cost1, cost1_currency = item_sub.cost1_currency, cost2=item_sub.cost2, cost2_currency=item_sub.cost2_currency, " _
                   & " cost3 = item_sub.cost3, cost3_currency = item_sub.cost3_currency, cost4=item_sub.cost4, cost4_currency = item_sub.cost4_currency, cost5 = item_sub.cost5, cost5_currency= item_sub.cost5_currency, " _
                   & " cost6 = item_sub.cost6, cost6_currency = item_sub.cost6_currency, cost7 = item_sub.cost7, cost7_currency = item_sub.cost7_currency, cost8 = item_sub.cost8, cost8_currency = item_sub.cost8_currency, " _
                   & " cost9 = item_sub.cost9, cost9_currency = item_sub.cost9_currency, cost10 = item_sub.cost10, cost10_currency = item_sub.cost10_currency from item_sub where item_sub.item_id = item_uom.item_id ;"

        ' The UPDATE runs through ExecuteScalar, and the trailing select returns 1 only when the UPDATE succeeds.
        ' As the caller reads it, True tells that the step failed.
        _boolReturn = ExecuteScalar(g_SourceDbSetting, _sqlstring & " select 1;") Is Nothing

        Return _boolReturn

    End Function

    ''' <summary>
    ''' Runs one statement and returns the first column of its first row: Nothing when there are no
    ''' rows or a SqlException was raised, and DBNull when that value is NULL. A SqlException is
    ''' shown in a message box and swallowed; other exceptions propagate after the Finally block has
    ''' run.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String, Optional ByVal OpenConnection As Boolean = True) As Object
        Dim _Rtn As Object = Nothing

        Try

            ' With OpenConnection False the caller must already have dbset's connection open, and
            ' it stays open afterward.
            If OpenConnection = True Then
                dbset.OpenDB()
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = sqlstring


            _Rtn = sqlCmd.ExecuteScalar()
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                dbset.CloseDB()
            End If

        End Try
        Return _Rtn
    End Function

    ''' <summary>
    ''' Adds a nullable column by writing the names and type text straight into an ALTER TABLE
    ''' statement, so they must be valid SQL names and type: ("item_uom", "cost1", " float ") gives
    ''' " Alter table item_uom add cost1  float  null ;". Any size goes inside DataType, as in
    ''' nvarchar(50).
    ''' </summary>
    Public Function AlterTable(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, ByVal DataType As String, ByVal Length As Integer, Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim _Rtn As Boolean = False

        Try

            If OpenConnection = True Then
                dbset.OpenDB()
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = " Alter table " & TableName & " add " & ColName & " " & DataType & " null ;"

            Dim affrow As Integer = sqlCmd.ExecuteNonQuery()
            ' ExecuteNonQuery returns -1 for DDL statements, so True means the ALTER ran; a
            ' SqlException leaves False after its message box.
            If affrow = -1 Then
                _Rtn = True
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                dbset.CloseDB()
            End If

        End Try
        Return _Rtn
    End Function


    ''' <summary>
    ''' Works like the DBsetting overload but on a raw connection. With OpenConnection True it opens
    ''' and closes the connection itself, so the connection must start closed: Open on an open
    ''' connection throws, and that exception is not caught here. With False the connection must
    ''' already be open.
    ''' </summary>
    Public Function AlterTable(ByRef sqlconn As SqlClient.SqlConnection, ByVal TableName As String, ByVal ColName As String, ByVal DataType As String, ByVal Length As Integer, Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim _Rtn As Boolean = False

        Try

            If OpenConnection = True Then
                sqlconn.Open()
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = sqlconn
            sqlCmd.CommandText = " Alter table " & TableName & " add " & ColName & " " & DataType & " null ;"

            Dim affrow As Integer = sqlCmd.ExecuteNonQuery()
            If affrow = -1 Then
                _Rtn = True
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                sqlconn.Close()
            End If

        End Try
        Return _Rtn
    End Function

    ''' <summary>
    ''' Adds a nullable column on the caller's open connection and leaves it open.
    ''' </summary>
    Public Function AlterTable(ByRef sqlconn As SqlClient.SqlConnection, ByVal TableName As String, ByVal ColName As String, ByVal DataType As String) As Boolean
        Return AlterTable(sqlconn, TableName, ColName, DataType, -1, False)
    End Function

    ''' <summary>
    ''' Drops a column with the same pattern as AlterTable: the names are written into the
    ''' statement, -1 from ExecuteNonQuery counts as success, and a SqlException gives a message box
    ''' and False.
    ''' </summary>
    Public Function DropColumn(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim _Rtn As Boolean = False

        Try

            If OpenConnection = True Then
                dbset.OpenDB()
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = " Alter table " & TableName & " drop column " & ColName & ";"

            Dim affrow As Integer = sqlCmd.ExecuteNonQuery()
            If affrow = -1 Then
                _Rtn = True
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                dbset.CloseDB()
            End If

        End Try
        Return _Rtn
    End Function

    ''' <summary>
    ''' Raw-connection form of DropColumn; OpenConnection has the same meaning as in the
    ''' raw-connection AlterTable.
    ''' </summary>
    Public Function DropColumn(ByRef sqlConn As SqlClient.SqlConnection, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean

        Dim _Rtn As Boolean = False

        Try

            If OpenConnection = True Then
                sqlConn.Open()
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = sqlConn
            sqlCmd.CommandText = " Alter table " & TableName & " drop column " & ColName & ";"

            Dim affrow As Integer = sqlCmd.ExecuteNonQuery()
            If affrow = -1 Then
                _Rtn = True
            End If
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                sqlConn.Close()
            End If

        End Try
        Return _Rtn
    End Function

    ''' <summary>
    ''' Looks the column up in INFORMATION_SCHEMA.COLUMNS by table and column name only, so a table
    ''' of that name in any schema of the connected database counts.
    ''' </summary>
    Public Function IsColumnExists(ByRef dbset As DBsetting, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim _Rtn As Boolean = True

        Try

            If OpenConnection = True Then
                dbset.OpenDB()
            End If

            ' Unlike AlterTable, the False case opens a closed connection instead of failing, and
            ' the Finally block does not close it, so it stays open for the caller.
            If OpenConnection = False Then
                If Not dbset.DBConnection.State = ConnectionState.Open Then
                    dbset.OpenDB()
                End If
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = "Select * from INFORMATION_SCHEMA.COLUMNS where column_name=@column_name and table_name=@table_name;"
            ' Nothing names become empty strings, which match no column, so the answer is False.
            sqlCmd.Parameters.AddWithValue("@column_name", If(ColName, String.Empty))
            sqlCmd.Parameters.AddWithValue("@table_name", If(TableName, String.Empty))

            ' ExecuteScalar gives TABLE_CATALOG of the first match, or Nothing when no row
            ' matches; returning here still runs the Finally block. The query is sent again for
            ' each test.
            If Convert.IsDBNull(sqlCmd.ExecuteScalar) OrElse sqlCmd.ExecuteScalar Is Nothing Then
                _Rtn = False
                Return _Rtn
            End If

            ' A match whose catalog name is blank is also reported as missing.
            If CStr(sqlCmd.ExecuteScalar).Trim = String.Empty Then
                _Rtn = False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                dbset.CloseDB()
            End If

        End Try
        Return _Rtn
    End Function

    ''' <summary>
    ''' With OpenConnection False this overload does not check the state, so the connection must
    ''' already be open.
    ''' </summary>
    Public Function IsColumnExists(ByRef sqlconn As SqlClient.SqlConnection, ByVal TableName As String, ByVal ColName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim _Rtn As Boolean = True

        Try

            If OpenConnection = True Then
                sqlconn.Open()
            End If

            Dim sqlCmd As New SqlClient.SqlCommand
            sqlCmd.Connection = sqlconn
            sqlCmd.CommandText = "Select * from INFORMATION_SCHEMA.COLUMNS where column_name=@column_name and table_name=@table_name;"
            sqlCmd.Parameters.AddWithValue("@column_name", If(ColName, String.Empty))
            sqlCmd.Parameters.AddWithValue("@table_name", If(TableName, String.Empty))

            If Convert.IsDBNull(sqlCmd.ExecuteScalar) OrElse sqlCmd.ExecuteScalar Is Nothing Then
                _Rtn = False
                Return _Rtn
            End If

            If CStr(sqlCmd.ExecuteScalar).Trim = String.Empty Then
                _Rtn = False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)

        Finally

            If OpenConnection = True Then
                sqlconn.Close()
            End If

        End Try
        Return _Rtn
    End Function

End Class

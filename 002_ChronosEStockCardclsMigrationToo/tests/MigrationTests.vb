Imports System.Threading
Imports Chronos.EStockCard.clsMigrationTools
Imports TestSupport

Public Class MigrationTests
    Implements IDisposable

    ' Pooled connections would outlive the stand-ins of this test.
    Public Sub Dispose() Implements IDisposable.Dispose
        SqlConnection.ClearAllPools()
    End Sub

    ' Job M1: a v2.16 database (every table of the form's own list, shaped like the v3 tables,
    ' with customers, items and an admin group in it) is migrated into a v3 database by the
    ' "Migrate Data Now." button; the form reports success. The free edition's list reports the
    ' rows it copied (its cap of 20 customers shows only when more were copied).
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub MigrateButtonCopiesTheV2RowsAndReportsDone(isFree As Boolean)
        Using v3 As New SqlServerStandIn(), v2 As New SqlServerStandIn(withSchema:=False)
            Dim frm As XtraFrmMigration = Nothing
            Dim boxes = RunForm(
                Function()
                    frm = New XtraFrmMigration(Login(v2, "DATASTOCKCARD"), Login(v3, "eStock"), isFree, "Money Twins")
                    AddHandler frm.Shown,
                        Sub()
                            Dim list = CType(frm.gcMigrateList.DataSource, DataView).ToTable()
                            ' The tables a v2.16 database holds in either edition (the upgrade step alters them);
                            ' four lack the columns the upgrade step adds (the copy goes by column position).
                            Dim upgradeAdds As New Dictionary(Of String, String) From {
                                {"item_master", "voided_date voided_user item_type item_warranty supp_item_code"},
                                {"location_main", "sr_no_limit bal_of_srno"},
                                {"sr_movement", "warranty_start warranty_end average_cost total_purchase_cost total_selling_cost total_balance_cost first_serial"},
                                {"item_uom", String.Join(" ", Enumerable.Range(1, 10).Select(Function(i) "cost" & i & " cost" & i & "_currency"))}}
                            For Each name In list.Select("tbl_type='straight'").Select(Function(r) r("tbl_name_real").ToString()).Union({"stock", "sr_movement", "storage", "stock_reserve_detail", "stock_take_detail", "stock_transfer_before"})
                                CopyShape(v3, v2, name, If(upgradeAdds.ContainsKey(name), upgradeAdds(name), ""))
                            Next
                            Exec(v2, "INSERT INTO customer (cust_code, cust_name, company_id) VALUES ('C1', 'First', 1), ('C2', 'Second', 1)")
                            Exec(v2, "INSERT INTO item_master (item_code, item_desc, company_id) VALUES ('I1', 'Bolt', 1), ('I2', 'Nut', 1)")
                            Exec(v2, "INSERT INTO um_group (group_name, company_id) VALUES ('admin', 1)")
                            Exec(v2, "INSERT INTO location_main (lct_code, lct_mix_serial_no) VALUES ('L1', 0), ('L2', 1)")
                            Exec(v2, "INSERT INTO storage (lct_code, serial_no) VALUES ('L1', 'S1')")
                            Exec(v2, "INSERT INTO sr_movement (txn_no, serial_no, item_code, company_id) VALUES (1, 'S1', 'I1', 1)")
                            Exec(v2, "INSERT INTO item_uom (item_id, uom_id) VALUES (1, 1)")
                            Exec(v2, "INSERT INTO item_sub (item_id, cost1, cost1_currency, cost10, cost10_currency) VALUES (1, 1.5, 'USD', 10.5, 'SGD')")
                            If Not isFree Then
                                ' A picking line of company 1's item I1, a code company 2 uses too.
                                Exec(v2, "INSERT INTO item_master (item_code, item_desc, company_id) VALUES ('I1', 'Other', 2)")
                                Exec(v2, "INSERT INTO sales_order (sales_order_no, company_id, cust_name) VALUES ('SO1', 1, 'First')")
                                Exec(v2, "INSERT INTO picking (txn_no, company_id) VALUES (7, 1)")
                                Exec(v2, "INSERT INTO picking_detail (txn_no, item_code, default_uom, required_qty, sales_order_no) VALUES (7, 'I1', 'PC', 3, 'SO1')")
                                ' And a line of the same order whose item code is no item.
                                Exec(v2, "INSERT INTO picking_detail (txn_no, item_code, default_uom, required_qty, sales_order_no) VALUES (7, 'I9', 'PC', 1, 'SO1')")
                            End If
                            Exec(v3, "INSERT INTO um_privileges (privileges_name) VALUES ('a'), ('b'), ('c')")
                            frm.cmdMigrate.PerformClick()
                        End Sub
                    Return frm
                End Function,
                Function(caption) caption = "Info" OrElse caption = "Error")

            ' One box: "Migrated data successfull, ..." (any SQL error would have shown its own box).
            Dim failed = CType(frm.gcMigrateList.DataSource, DataView).ToTable().Select("process_status='not ok'").Select(Function(r) r("tbl_name_real").ToString() & ": " & r("failed_message").ToString())
            Assert.True(boxes.Count = 1 AndAlso boxes(0).StartsWith("Info: Migrated data successfull"), String.Join(" | ", boxes.Concat(failed)))
            Assert.Equal({"C1", "C2"}, Column(v3, "SELECT cust_code FROM customer ORDER BY cust_code"))
            Assert.Equal(" Row imports 2", CType(frm.gcMigrateList.DataSource, DataView).ToTable().Select("tbl_name_real='customer'")(0)("failed_message"))
            Assert.Equal({"Bolt", "Nut"}, Column(v3, "SELECT item_desc FROM item_master WHERE company_id = 1 ORDER BY item_code"))
            ' The full edition converts the picking into v3 picking lines numbered by item: the
            ' unknown item's line (no item) and company 1's item.
            Assert.Equal(If(isFree, New String() {}, {"1 ", "2 Bolt"}), Column(v3, "SELECT CAST(txn_no AS nvarchar(10)) + ' ' + ISNULL(item_desc, '') FROM sales_picking_rev_rel_detail ORDER BY txn_no"))
            ' The columns the upgrade step gave the old tables land in their v3 columns.
            Assert.Equal({"INVENTORY", "INVENTORY"}, Column(v3, "SELECT item_type FROM item_master WHERE company_id = 1"))
            Assert.Equal({"L1 0 1 0", "L2 1 999999 999999"}, Column(v3, "SELECT lct_code + ' ' + CAST(lct_mix_serial_no AS nvarchar(10)) + ' ' + CAST(sr_no_limit AS nvarchar(10)) + ' ' + CAST(bal_of_srno AS nvarchar(10)) FROM location_main ORDER BY lct_code"))
            Assert.Equal({"USD 10.5 SGD"}, Column(v3, "SELECT cost1_currency + ' ' + CAST(cost10 AS nvarchar(10)) + ' ' + cost10_currency FROM item_uom"))
            Assert.Equal(If(isFree, New String() {}, {"F"}), Column(v3, "SELECT first_serial FROM sr_movement"))
            ' Every admin group holds every privilege.
            Assert.Equal({"3"}, Column(v3, "SELECT COUNT(*) FROM um_group_privileges"))
        End Using
    End Sub

    ' Free edition: a company over 100 items, customers and suppliers keeps 60 items (the 20
    ' customer and 20 supplier slots are full), and the extra customers lose their sub rows.
    <Fact>
    Public Sub FreeEditionTrimsACompanyOverTheLimit()
        Using v3 As New SqlServerStandIn()
            Exec(v3, "INSERT INTO company_profile (company_name) VALUES ('Co')")
            Dim companyId = Column(v3, "SELECT id FROM company_profile")(0)
            For i = 1 To 30
                Exec(v3, String.Format("INSERT INTO customer (cust_code, cust_name, company_id) VALUES ('C{0:00}', 'C{0:00}', {1})", i, companyId))
                Exec(v3, String.Format("INSERT INTO supplier (supp_code, supp_name, company_id) VALUES ('S{0:00}', 'S{0:00}', {1})", i, companyId))
            Next
            Exec(v3, "INSERT INTO customer_sub (cust_id) SELECT id FROM customer")
            For i = 1 To 70
                Exec(v3, String.Format("INSERT INTO item_master (item_code, item_desc, company_id) VALUES ('I{0:00}', 'I{0:00}', {1})", i, companyId))
            Next
            Exec(v3, "INSERT INTO item_uom (item_id, uom_id) SELECT id, 1 FROM item_master")

            Dim boxes = RunForm(
                Function()
                    Dim frm As New XtraFrmMigration(Login(v3, "eStock"), Login(v3, "eStock"), True, "Money Twins")
                    AddHandler frm.Shown,
                        Sub()
                            frm.RemoveDataIfIsFreeVersion()
                            frm.Close()
                        End Sub
                    Return frm
                End Function,
                Function(caption) False)

            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            Assert.Equal({"60"}, Column(v3, "SELECT COUNT(*) FROM item_master"))
            Assert.Equal({"60"}, Column(v3, "SELECT COUNT(*) FROM item_uom"))
            Assert.Equal({"30"}, Column(v3, "SELECT COUNT(*) FROM customer"))
            Assert.Equal({"20"}, Column(v3, "SELECT COUNT(*) FROM customer_sub"))
        End Using
    End Sub

    ' Job M1, full edition: the sales step turns a v2 delivery order of a serial-numbered line
    ' into a v3 delivery order line that keeps the stock's batch, lot and packing.
    <Fact>
    Public Sub DeliveryOrderLineKeepsTheStockBatchLotAndPacking()
        Using v3 As New SqlServerStandIn()
            Exec(v3, "INSERT INTO item_master (item_code, item_desc, company_id) VALUES ('I1', 'Bolt', 1)")
            Exec(v3, "INSERT INTO stock (serial_no, item_code, company_id, batch_no, lot_no, packing) VALUES ('S1', 'I1', 1, 'B1', 'L1', 'P1')")
            Exec(v3, "INSERT INTO picking (txn_no, company_id) VALUES (8, 1)")
            Exec(v3, "INSERT INTO picking_detail (txn_no, item_code, default_uom, stock_uom, pick_qty, serial_no) VALUES (8, 'I1', 'PC', 'PC', 1, 'S1')")
            Exec(v3, "INSERT INTO picking_invoice (invoice_no, do_no, picking_txn_no, company_id) VALUES ('INV1', 'DO1', 8, 1)")
            Exec(v3, "INSERT INTO picking_invoice_detail (picking_txn_no, item_code, item_desc, uom, delivered_qty) VALUES (8, 'I1', 'Bolt', 'PC', 1)")

            Dim boxes = RunSalesStep(v3)

            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            Assert.Equal({"S1 B1 L1 P1"}, Column(v3, "SELECT serial_no + ' ' + batch_no + ' ' + lot_no + ' ' + packing FROM sales_delivery_order_rev_rel_detail"))
        End Using
    End Sub

    ' Job M1, full edition: a v2 sales order made during the last day of a rate's period takes
    ' that rate (the sales step divides its price by it: 50 at 4 gives 12.5); one made after it
    ' keeps its price.
    <Fact>
    Public Sub SalesOrderOnTheRatesLastDayTakesThatRate()
        Using v3 As New SqlServerStandIn()
            Exec(v3, "INSERT INTO chronos_system (company_id, currency_code) VALUES (1, 'SGD')")
            Exec(v3, "INSERT INTO chronos_currency (currency_code) VALUES ('USD'), ('SGD')")
            Exec(v3, "INSERT INTO chronos_currency_conversion (ratio, company_id, from_curr, to_curr, from_date, to_date) " &
                     "SELECT 4, 1, b.id, c.id, '2010-01-01', '2010-01-31' FROM chronos_currency b, chronos_currency c WHERE b.currency_code = 'USD' AND c.currency_code = 'SGD'")
            Exec(v3, "INSERT INTO sales_order (sales_order_no, company_id, currency, create_datetime) VALUES ('SO1', 1, 'USD', '2010-01-31 10:00')")
            Exec(v3, "INSERT INTO sales_order_detail (sales_order_no, item_code, uom, required_qty, unit_price, line_total) VALUES ('SO1', 'I1', 'PC', 1, 50, 50)")
            ' An order made after the period finds no rate and keeps its price.
            Exec(v3, "INSERT INTO sales_order (sales_order_no, company_id, currency, create_datetime) VALUES ('SO2', 1, 'USD', '2010-02-01 10:00')")
            Exec(v3, "INSERT INTO sales_order_detail (sales_order_no, item_code, uom, required_qty, unit_price, line_total) VALUES ('SO2', 'I1', 'PC', 2, 30, 60)")

            Dim boxes = RunSalesStep(v3)

            Assert.True(boxes.Count = 0, String.Join(" | ", boxes))
            Assert.Equal({"12.5", "30"}, Column(v3, "SELECT item_price FROM sales_order_rev_rel_detail ORDER BY item_price"))
        End Using
    End Sub

    ' Runs the migration's v2 sales step (full edition) on a v3 database that holds the v2 sales
    ' tables as the straight copy left them; returns the boxes it showed.
    Private Shared Function RunSalesStep(v3 As SqlServerStandIn) As List(Of String)
        Return RunForm(
            Function()
                Dim frm As New XtraFrmMigration(Login(v3, "eStock"), Login(v3, "eStock"), False, "Money Twins")
                AddHandler frm.Shown,
                    Sub()
                        frm.MigrateV2SalesData()
                        frm.Close()
                    End Sub
                Return frm
            End Function,
            Function(caption) False)
    End Function

    Private Shared Function Login(server As SqlServerStandIn, database As String) As DBsetting
        Return New DBsetting With {.SQLServerName = server.ServerName, .DatabaseName = database,
                                   .LoginUser = server.Login, .Password = server.Password, .DataBaseAuthentication = "SQL"}
    End Function

    Private Shared Sub Exec(server As SqlServerStandIn, sql As String)
        Using conn As New SqlConnection(server.ConnectionString()), cmd As New SqlCommand(sql, conn)
            conn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Column(server As SqlServerStandIn, sql As String) As String()
        Dim values As New List(Of String)
        Using conn As New SqlConnection(server.ConnectionString()), cmd As New SqlCommand(sql, conn)
            conn.Open()
            Using r = cmd.ExecuteReader()
                While r.Read()
                    values.Add(r(0).ToString())
                End While
            End Using
        End Using
        Return values.ToArray()
    End Function

    ' The v2.16 table gets the columns (names, types, identity) of the v3 table of that name, but those named in leaveOut.
    Private Shared Sub CopyShape(fromServer As SqlServerStandIn, toServer As SqlServerStandIn, table As String, leaveOut As String)
        Dim cols As New List(Of String)
        Using conn As New SqlConnection(fromServer.ConnectionString()), cmd As New SqlCommand("SELECT * FROM " & table & " WHERE 1=2", conn)
            conn.Open()
            Using r = cmd.ExecuteReader()
                For Each c As DataRow In r.GetSchemaTable().Rows
                    If leaveOut.Split(" "c).Contains(c("ColumnName").ToString()) Then Continue For
                    Dim type = c("DataTypeName").ToString()
                    Select Case type.ToLowerInvariant()
                        Case "nvarchar", "varchar", "nchar", "char", "varbinary"
                            Dim size = CInt(c("ColumnSize"))
                            type &= If(size <= 0 OrElse size > 4000, "(max)", "(" & size & ")")
                        Case "decimal", "numeric"
                            type &= "(" & c("NumericPrecision").ToString() & "," & c("NumericScale").ToString() & ")"
                    End Select
                    cols.Add(c("ColumnName").ToString() & " " & type & If(CBool(c("IsIdentity")), " IDENTITY(1,1)", " NULL"))
                Next
            End Using
        End Using
        Exec(toServer, "CREATE TABLE " & table & " (" & String.Join(", ", cols) & ")")
    End Sub

    ' Runs the form on a window thread of its own. Every message box that opens (also those the
    ' migration worker shows) is noted as "caption: text" and closed with its default button;
    ' the form closes once a box whose caption ends the run has shown.
    Private Shared Function RunForm(start As Func(Of Form), ends As Func(Of String, Boolean)) As List(Of String)
        Dim boxes As New List(Of String)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                Try
                    Dim main = start()
                    Dim seen As New HashSet(Of Form)
                    Dim ended As Boolean = False
                    Dim answer As New System.Windows.Forms.Timer With {.Interval = 200}
                    AddHandler answer.Tick,
                        Sub()
                            For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot main AndAlso Not seen.Contains(f)).ToList()
                                seen.Add(box)
                                Dim textField = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                boxes.Add(box.Text & ": " & If(textField Is Nothing, "", CStr(textField.GetValue(box))))
                                box.BeginInvoke(New Action(AddressOf box.Close))
                                ended = ended OrElse ends(box.Text)
                            Next
                            ' The form closes once the last box has gone.
                            If ended AndAlso Application.OpenForms.Count = 1 Then main.Close()
                        End Sub
                    answer.Start()
                    Application.Run(main)
                    answer.Stop()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        If Not ui.Join(TimeSpan.FromMinutes(5)) Then Throw New TimeoutException("form still open; boxes: " & String.Join(" | ", boxes))
        If failure IsNot Nothing Then Throw New Exception("form failed; boxes: " & String.Join(" | ", boxes), failure)
        Return boxes
    End Function

End Class

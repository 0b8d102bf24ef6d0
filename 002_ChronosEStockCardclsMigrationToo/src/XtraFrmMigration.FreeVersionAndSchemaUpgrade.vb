' Two maintenance steps for the migration form. RemoveDataIfIsFreeVersion trims the destination
' database. For each company whose item, customer and supplier counts add up to more than 100, it
' deletes rows linked to customers and suppliers beyond the first 20, and items beyond an item
' quota. It then trims locations past the first 101, all between one BEGIN TRANSACTION and COMMIT
' sent on a single reused command. UpgradeOldSchemeToV3Schema brings the source database's columns
' up to date and backfills values into new columns. It copies some stock_take_detail and
' stock_transfer_before columns onto the destination before dropping those stock_take_detail
' columns from the source, so those steps must stay in that order.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Works only against g_DestDbsetting. Each company's counts decide whether it is trimmed at
    ''' all, and the location trim afterwards counts location_main across every company. Every
    ''' delete goes through the one cmd object, so it stays inside the transaction opened on it.
    ''' </summary>
    Public Sub RemoveDataIfIsFreeVersion()

        Dim dt As DataTable
        Dim intItemCount, intCustCount, intSupCount As Integer
        Dim row As DataRow
        Try
            ' The connection opened here is shared by cmd, the data adapters and the transaction
            ' statements. The Finally block closes it again whether or not an SqlException occurs.
            g_DestDbsetting.OpenDB()
            Using cmd As SqlCommand = New SqlCommand
                cmd.Connection = g_DestDbsetting.DBConnection
                'Check Company Profile
                dt = New DataTable
                ' Loads the company ids into an in-memory table first, so the per-company loop
                ' below can reuse cmd for other statements without a reader still open on it.
                cmd.CommandText = "select id from company_profile ;"
                dt.Load(cmd.ExecuteReader)
                cmd.ExecuteReader.Close()
                If g_DestDbsetting.DBConnection.State <> ConnectionState.Open Then
                    g_DestDbsetting.DBConnection.Close()
                End If
                ' The transaction is opened with plain T-SQL on this connection, not with an
                ' SqlTransaction object. It stays open until the COMMIT at the end of the Using
                ' block. That COMMIT is reached only if no exception is thrown first.
                cmd.CommandText = "BEGIN TRANSACTION"
                cmd.ExecuteNonQuery()
                ' Each company is judged on its own. A company at or below the limit keeps all its
                ' rows, even when another company is trimmed.
                For Each row In dt.Rows
                    If row.RowState <> DataRowState.Deleted Then
                        ' The three counts are read through the ExecuteScalar helper rather than
                        ' cmd. The company id is built into the SQL text from the loaded row.
                        intItemCount = ExecuteScalar(g_DestDbsetting, "SELECT COUNT(*) from item_master where company_id=" & row("id").ToString & ";", False)
                        intCustCount = ExecuteScalar(g_DestDbsetting, "SELECT COUNT(*) from customer where company_id=" & row("id").ToString & ";", False)
                        intSupCount = ExecuteScalar(g_DestDbsetting, "SELECT COUNT(*) from supplier where company_id=" & row("id").ToString & ";", False)
                        ' Only the sum of the three counts is tested against 100. For example, 40
                        ' items, 30 customers and 20 suppliers make 90, so nothing of that company
                        ' is touched. With 80 items instead, the sum is 130 and the trimming below
                        ' runs.
                        If intItemCount + intCustCount + intSupCount > 100 Then
                            Dim dsDelete As DataSet
                            Dim da As SqlDataAdapter
                            Dim rowDelete As DataRow
                            dsDelete = New DataSet
                            da = New SqlDataAdapter
                            ' The adapter's SelectCommand is cmd itself, so each Fill runs
                            ' whatever CommandText holds at that moment. That is why each select
                            ' is assigned just before its Fill. The single dsDelete set, new per
                            ' company, collects the customer, supplier and item_master tables by
                            ' name.
                            da.SelectCommand = cmd
                            ' Items start with a base allowance of 60. Every customer or supplier
                            ' slot under 20 that the company leaves unused is added to it.
                            Dim iTotUsableSpace As Integer = 60
                            ' A company with fewer than 20 customers has nothing removed on the
                            ' customer side, and its spare slots raise the item allowance. For
                            ' example, 10 customers add 10, giving 70.
                            If intCustCount < 20 Then
                                iTotUsableSpace += (20 - intCustCount)
                            Else
                                ' Picks every customer of this company whose cust_code is not
                                ' among the TOP 20 codes returned by the subquery. With 30
                                ' customers, 10 rows come back. The company id filter is applied
                                ' both inside the subquery and outside it.
                                cmd.CommandText = " select cust_code, id, company_id from customer where cust_code not in (select top " & 20 & " cust_code from customer where company_id=" & row("id").ToString & ") and company_id=" & row("id").ToString & ";"
                                da.Fill(dsDelete, "customer")
                                If dsDelete.Tables("customer").Rows.Count > 0 Then
                                    ' Only the customer_sub and item_sell rows tied to each
                                    ' selected customer id are deleted in this loop.
                                    For Each rowDelete In dsDelete.Tables("customer").Rows
                                        If row.RowState <> DataRowState.Deleted Then
                                            cmd.CommandText = "delete from customer_sub where cust_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            cmd.CommandText = "delete from item_sell where cust_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                        End If
                                    Next
                                End If
                            End If
                            ' Same rule for suppliers: fewer than 20 adds the unused slots to the
                            ' item allowance. For example, 15 suppliers add 5, so with 10
                            ' customers the allowance becomes 60 + 10 + 5 = 75.
                            If intSupCount < 20 Then
                                iTotUsableSpace += (20 - intSupCount)
                            Else
                                ' Selects this company's suppliers whose supp_code is outside the
                                ' TOP 20 set. The rows go into a second table of the same
                                ' dsDelete, next to any customer rows.
                                cmd.CommandText = " select supp_code, id, company_id from supplier where supp_code not in (select top " & 20 & "  supp_code from supplier where company_id=" & row("id").ToString & ") and company_id=" & row("id").ToString & ";"
                                da.Fill(dsDelete, "supplier")
                                If dsDelete.Tables("supplier").Rows.Count > 0 Then
                                    For Each rowDelete In dsDelete.Tables("supplier").Rows
                                        If row.RowState <> DataRowState.Deleted Then
                                            ' For each selected supplier, its supplier_sub rows
                                            ' and its item_supplier links are removed.
                                            cmd.CommandText = "delete from supplier_sub where supp_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            cmd.CommandText = "delete from item_supplier where supp_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                        End If
                                    Next
                                End If
                            End If
                            ' Items are trimmed only when they exceed the allowance built above.
                            ' For example, 80 items against an allowance of 70 (10 customers, 25
                            ' suppliers) select the 10 items whose item_code is outside the TOP
                            ' 70.
                            If intItemCount > iTotUsableSpace Then
                                ' The TOP count here is the computed allowance rather than a fixed
                                ' 20, so the kept item set grows with the unused customer and
                                ' supplier slots.
                                cmd.CommandText = " select item_code, id, company_id from item_master where item_code not in (select top " & iTotUsableSpace & " item_code from item_master where company_id=" & row("id").ToString & ") and company_id=" & row("id").ToString & ";"
                                da.Fill(dsDelete, "item_master")
                                If dsDelete.Tables("item_master").Rows.Count > 0 Then
                                    For Each rowDelete In dsDelete.Tables("item_master").Rows
                                        If rowDelete.RowState <> DataRowState.Deleted Then
                                            ' The child tables that reference item_id are cleared
                                            ' before the item_master row itself is deleted at the
                                            ' end of this block.
                                            cmd.CommandText = "delete item_sell where item_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            cmd.CommandText = "delete item_supplier where item_id= " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            cmd.ExecuteNonQuery()
                                            cmd.CommandText = "delete item_uom where item_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            cmd.CommandText = "delete item_packing where item_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            cmd.CommandText = "delete item_uom_matrix where item_id = " & rowDelete("id").ToString & ";"
                                            cmd.ExecuteNonQuery()
                                            ' location_fixed_item is keyed by item_code and
                                            ' company id rather than item id, so the code is
                                            ' passed as a parameter.
                                            cmd.CommandText = "delete location_fixed_item where item_code=@item_code and company_id=" & row("id").ToString & " ;"
                                            cmd.Parameters.AddWithValue("@item_code", rowDelete("item_code").ToString)
                                            cmd.ExecuteNonQuery()
                                            ' The parameter must be cleared because cmd is reused
                                            ' for every item. Adding @item_code again on the next
                                            ' iteration would otherwise give the command two
                                            ' parameters with the same name.
                                            cmd.Parameters.Clear()
                                            ' The item_master row goes last, after every table
                                            ' shown above that refers to this item has been
                                            ' cleared.
                                            cmd.CommandText = "delete item_master where id=" & rowDelete("id") & ";"
                                            cmd.ExecuteNonQuery()
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                Next

                'Check Location
                Dim intLocationCount As Integer = ExecuteScalar(g_DestDbsetting, "SELECT COUNT(*) from location_main ;", False)
                ' This check counts location_main across all companies together and keeps 101
                ' rows. For example, 110 locations select 9 for removal.
                If intLocationCount > 101 Then
                    Dim dsDelete As DataSet
                    Dim da As SqlDataAdapter
                    Dim rowDelete As DataRow
                    dsDelete = New DataSet
                    da = New SqlDataAdapter
                    da.SelectCommand = cmd
                    ' Selects the locations whose lct_code is outside the TOP 101 returned by the
                    ' subquery. It reuses the same cmd-backed adapter pattern as the company loop.
                    cmd.CommandText = " select lct_code, id from location_main where lct_code not in (select top " & 101 & " lct_code from location_main );"
                    da.Fill(dsDelete, "location_main")
                    If dsDelete.Tables("location_main").Rows.Count > 0 Then
                        For Each rowDelete In dsDelete.Tables("location_main").Rows
                            ' Both parameters are added once and then serve all three deletes
                            ' below, since only CommandText changes between them. Clearing them at
                            ' the end of the loop lets the next location add them again.
                            cmd.Parameters.AddWithValue("@lct_code", rowDelete("lct_code").ToString)
                            cmd.Parameters.AddWithValue("@id", rowDelete("id").ToString)
                            ' The fixed-item rows are matched by lct_code, while location_product
                            ' and location_main are matched by the location id. The location_main
                            ' row is removed last.
                            cmd.CommandText = "delete location_fixed_item where lct_code=@lct_code ;"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete location_product where lct_id=@id ;"
                            cmd.ExecuteNonQuery()
                            cmd.CommandText = "delete location_main where id=@id ;"
                            cmd.ExecuteNonQuery()
                            cmd.Parameters.Clear()
                        Next
                    End If
                End If
                ' Commits every delete made since BEGIN TRANSACTION, for both the company loop and
                ' the location trim, in one step.
                cmd.CommandText = "COMMIT TRANSACTION"
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As SqlException
            ' Only SqlException is caught here, and its message is shown in a box; other exception
            ' types propagate after the Finally block. In both cases the COMMIT above is skipped.
            MsgBox(ex.Message)
        Finally
            ' Runs on success and on any exception, closing the connection opened at the start of
            ' the Try.
            g_DestDbsetting.CloseDB()
        End Try
    End Sub
    ''' <summary>
    ''' Each step checks for a column with IsColumnExists before adding or dropping it through the
    ''' AlterTable and DropColumn helpers. That makes a repeated run skip columns that are already
    ''' in the wanted state. Most changes target g_SourceDbSetting. The stock_take_detail and
    ''' stock_transfer_before additions target g_DestDbsetting, and only when the source already has
    ''' that column.
    ''' </summary>
    Public Function UpgradeOldSchemeToV3Schema() As Boolean
        'convert the existing database to v3 schema
        If Not IsColumnExists(g_SourceDbSetting, "item_master", "voided_date", True) Then
            ' item_master gains voided_date, voided_user and item_type when they are absent.
            AlterTable(g_SourceDbSetting, "item_master", "voided_date", "datetime", 0, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "item_master", "voided_user", True) Then
            AlterTable(g_SourceDbSetting, "item_master", "voided_user", "NVARCHAR", 20, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "item_master", "item_type", True) Then
            AlterTable(g_SourceDbSetting, "item_master", "item_type", "NVARCHAR", 50, True)
        End If
        ' This sits outside any existence check. Every run sets only items with no type yet to
        ' INVENTORY, so values already present are kept.
        ExecuteScalar(g_SourceDbSetting, "Update item_master set item_type='INVENTORY' where item_type is null ;", True)
        ' item_warranty and supp_item_code are also added to item_master only when missing.
        If Not IsColumnExists(g_SourceDbSetting, "item_master", "item_warranty", True) Then
            AlterTable(g_SourceDbSetting, "item_master", "item_warranty", "int", 0, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "item_master", "supp_item_code", True) Then
            AlterTable(g_SourceDbSetting, "item_master", "supp_item_code", "NVARCHAR", 50, True)
        End If
        ' customer gains payment_term and sales_person when missing, each guarded by its own
        ' existence check.
        If Not IsColumnExists(g_SourceDbSetting, "customer", "payment_term", True) Then
            AlterTable(g_SourceDbSetting, "customer", "payment_term", "NVARCHAR", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "sales_person", True) Then
            AlterTable(g_SourceDbSetting, "customer", "sales_person", "NVARCHAR", 90, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "sales_person", True) Then
            AlterTable(g_SourceDbSetting, "customer", "sales_person", "NVARCHAR", 90, True)
        End If
        ' supplier gains less_credit and payment_term when absent. The type text is passed to
        ' AlterTable as written, spaces included.
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "less_credit", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "less_credit", "Decimal(18,5) ", 0, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "payment_term", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "payment_term", " NVARCHAR ", -1, True)
        End If
        ' warranty_start and warranty_end are added to stock and to sr_movement, each only if that
        ' table lacks the column.
        If Not IsColumnExists(g_SourceDbSetting, "stock", "warranty_start", True) Then
            AlterTable(g_SourceDbSetting, "stock", "warranty_start", " datetime ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "stock", "warranty_end", True) Then
            AlterTable(g_SourceDbSetting, "stock", "warranty_end", " datetime ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "warranty_start", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "warranty_start", " datetime ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "warranty_end", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "warranty_end", " datetime ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "warranty_end", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "warranty_end", " datetime ", -1, True)
        End If
        ' These five reserve columns are created on the destination's stock_transfer_before only
        ' where the source has the column and the destination does not. The source table is left
        ' as it is.
        If IsColumnExists(g_SourceDbSetting, "stock_transfer_before", "reserve_col1", True) And Not IsColumnExists(g_DestDbsetting, "stock_transfer_before", "reserve_col1", True) Then
            AlterTable(g_DestDbsetting, "stock_transfer_before", "reserve_col1", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_transfer_before", "reserve_col2", True) And Not IsColumnExists(g_DestDbsetting, "stock_transfer_before", "reserve_col2", True) Then
            AlterTable(g_DestDbsetting, "stock_transfer_before", "reserve_col2", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_transfer_before", "reserve_col3", True) And Not IsColumnExists(g_DestDbsetting, "stock_transfer_before", "reserve_col3", True) Then
            AlterTable(g_DestDbsetting, "stock_transfer_before", "reserve_col3", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_transfer_before", "reserve_col4", True) And Not IsColumnExists(g_DestDbsetting, "stock_transfer_before", "reserve_col4", True) Then
            AlterTable(g_DestDbsetting, "stock_transfer_before", "reserve_col4", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_transfer_before", "reserve_col5", True) And Not IsColumnExists(g_DestDbsetting, "stock_transfer_before", "reserve_col5", True) Then
            AlterTable(g_DestDbsetting, "stock_transfer_before", "reserve_col5", " nvarchar(max) ", -1, True)
        End If
        ' The stock_take_detail columns are copied to the destination here, while the source still
        ' has them. The drops further down remove the same columns from the source. If those drops
        ' ran first, these source checks would fail and the destination would never get the
        ' columns.
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "produce_date", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "produce_date", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "produce_date", " datetime", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "expiry_date", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "expiry_date", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "expiry_date", " datetime", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col1", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "reserve_col1", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "reserve_col1", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col2", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "reserve_col2", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "reserve_col2", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col3", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "reserve_col3", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "reserve_col3", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col4", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "reserve_col4", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "reserve_col4", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col5", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "reserve_col5", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "reserve_col5", " nvarchar(max) ", -1, True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "batch_no", True) And Not IsColumnExists(g_DestDbsetting, "stock_take_detail", "batch_no", True) Then
            AlterTable(g_DestDbsetting, "stock_take_detail", "batch_no", " nvarchar(max) ", -1, True)
        End If
        ' sr_no_limit is backfilled only in the same run that creates it, so a repeated run leaves
        ' edited limits alone.
        If Not IsColumnExists(g_SourceDbSetting, "location_main", "sr_no_limit", True) Then
            AlterTable(g_SourceDbSetting, "location_main", "sr_no_limit", " integer ", -1, True)
            ' The limit follows lct_mix_serial_no: 1 gives 999999 and 0 gives 1. Rows with any
            ' other value, or null, keep a null limit.
            ExecuteScalar(g_SourceDbSetting, "update location_main set sr_no_limit = 999999 where lct_mix_serial_no=1;", True)
            ExecuteScalar(g_SourceDbSetting, "update location_main set sr_no_limit = 1 where lct_mix_serial_no=0;", True)
        End If
        ' bal_of_srno is the location's limit minus the serial numbers currently in storage under
        ' its lct_code. It is filled only where it is still null.
        If Not IsColumnExists(g_SourceDbSetting, "location_main", "bal_of_srno", True) Then
            AlterTable(g_SourceDbSetting, "location_main", "bal_of_srno", " integer ", -1, True)
            ' Worked values: a location with lct_mix_serial_no = 1 and 40 stored serials gets
            ' 999959. A location with lct_mix_serial_no = 0 and one stored serial gets 0, and one
            ' with none gets 1.
            ExecuteScalar(g_SourceDbSetting, "update location_main set bal_of_srno = 999999 - (select count(serial_no) from storage where lct_code = location_main.lct_code) where bal_of_srno is null and lct_mix_serial_no=1;", True)
            ExecuteScalar(g_SourceDbSetting, "update location_main set bal_of_srno = 1 - (select count(serial_no) from storage where lct_code = location_main.lct_code) where bal_of_srno is null and lct_mix_serial_no=0;", True)
            ExecuteScalar(g_SourceDbSetting, "update location_main set bal_of_srno = 999999 - (select count(serial_no) from storage where lct_code = location_main.lct_code) where bal_of_srno is null and lct_mix_serial_no=1;", True)
            ExecuteScalar(g_SourceDbSetting, "update location_main set bal_of_srno = 1 - (select count(serial_no) from storage where lct_code = location_main.lct_code) where bal_of_srno is null and lct_mix_serial_no=0;", True)
        End If

        ' These two label updates run on every call, with no condition. They overwrite the cost4
        ' and cost5 captions in every item_purchase_label row.
        ExecuteScalar(g_SourceDbSetting, "update item_purchase_label set cost5_label='Average Cost', cost5_currency_label='currency';", True)
        ExecuteScalar(g_SourceDbSetting, "update item_purchase_label set cost4_label='Latest Purchase Price', cost4_currency_label='currency';", True)

        ' sr_movement gains four decimal cost columns, each added only when missing and left null
        ' here.
        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "average_cost", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "average_cost", " decimal (18, 5) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "total_purchase_cost", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "total_purchase_cost", " decimal (18, 5) ", -1, True)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "total_selling_cost", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "total_selling_cost", " decimal (18, 5) ", -1, True)
        End If

        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "total_balance_cost", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "total_balance_cost", " decimal (18, 5) ", -1, True)
        End If

        ' first_serial is created and filled in the same run, so the backfill below happens only
        ' once.
        If Not IsColumnExists(g_SourceDbSetting, "sr_movement", "first_serial", True) Then
            AlterTable(g_SourceDbSetting, "sr_movement", "first_serial", " char(1) ", -1, True)
            ' Every row is marked 'F' first, so rows the next statement does not match still end
            ' up 'F' instead of null.
            ExecuteScalar(g_SourceDbSetting, " UPDATE sr_movement set first_serial='F' ", True)
            ' For each serial_no in stock, the sr_movement row with that serial's lowest txn_no
            ' becomes 'T'. For example, serial S1 with movements at txn_no 5 and 9 gets 'T' on txn
            ' 5 and 'F' on txn 9. Serials that are not in stock keep 'F' on every movement.
            ExecuteScalar(g_SourceDbSetting, " UPDATE sr_movement set first_serial='T' from (select serial_no, (select top 1 txn_no from sr_movement where serial_no = stock.serial_no order by txn_no asc) as txn_no from stock) t1 where t1.serial_no  = sr_movement.serial_no and t1.txn_no = sr_movement.txn_no", True)
        End If

        ' These stock_reserve_detail columns are dropped from the source with no copy made to the
        ' destination first, unlike the stock_take_detail columns below.
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "produce_date", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "produce_date", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "expiry_date", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "expiry_date", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "reserve_col1", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "reserve_col1", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "reserve_col2", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "reserve_col2", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "reserve_col3", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "reserve_col3", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "reserve_col4", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "reserve_col4", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_reserve_detail", "reserve_col5", True) Then
            DropColumn(g_SourceDbSetting, "stock_reserve_detail", "reserve_col5", True)
        End If
        ' These drops must stay after the destination copies made earlier for stock_take_detail,
        ' which depend on these columns still existing in the source.
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "produce_date", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "produce_date", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "expiry_date", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "expiry_date", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col1", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "reserve_col1", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col2", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "reserve_col2", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col3", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "reserve_col3", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col4", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "reserve_col4", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "reserve_col5", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "reserve_col5", True)
        End If
        If IsColumnExists(g_SourceDbSetting, "stock_take_detail", "batch_no", True) Then
            DropColumn(g_SourceDbSetting, "stock_take_detail", "batch_no", True)
        End If

        ' supplier gains the s_ prefixed address, city, state, country, contact, phone, company
        ' name and postcode columns, each only when absent.
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_address1", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_address1", "nvarchar (90 ) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_address2", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_address2", "nvarchar (90 ) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_address3", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_address3", "nvarchar (90 ) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_address4", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_address4", "nvarchar (90) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_city", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_city", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_state", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_state", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_country", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_country", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_contact_person", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_contact_person", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_phone_no", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_phone_no", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_company_name", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_company_name", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "s_postcode", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "s_postcode", "nvarchar (50) ", -1, True)
        End If
        ' customer receives the same set of s_ columns with the same sizes as supplier, so the two
        ' tables stay alike.
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_address1", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_address1", "nvarchar (90 ) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_address2", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_address2", "nvarchar (90 ) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_address3", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_address3", "nvarchar (90 ) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_address4", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_address4", "nvarchar (90) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_city", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_city", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_state", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_state", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_country", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_country", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_contact_person", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_contact_person", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_phone_no", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_phone_no", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_company_name", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_company_name", "nvarchar (50) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "customer", "s_postcode", True) Then
            AlterTable(g_SourceDbSetting, "customer", "s_postcode", "nvarchar (50) ", -1, True)
        End If
        ' Both customer and supplier gain a one-character sameasaddress column. No value is
        ' written into it here, so existing rows keep it null.
        If Not IsColumnExists(g_SourceDbSetting, "customer", "sameasaddress", True) Then
            AlterTable(g_SourceDbSetting, "customer", "sameasaddress", "char (1) ", -1, True)
        End If
        If Not IsColumnExists(g_SourceDbSetting, "supplier", "sameasaddress", True) Then
            AlterTable(g_SourceDbSetting, "supplier", "sameasaddress", "char (1) ", -1, True)
        End If


    End Function


End Class

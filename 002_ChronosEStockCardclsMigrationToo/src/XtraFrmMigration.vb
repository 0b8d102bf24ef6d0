' Fills the shared m_HSMigrateTable field with per-table MigrateInfo entries for the 2.1.6 to
' 3.0.1 structure, and supplies two database helpers used alongside it.
' GetTableListWithKeyForV216To301 replaces the field with a new Hashtable keyed by table name. It
' picks entries and argument values from the global g_IsFreeVersion flag, so it must run after
' that flag is set and before any code reads the table. IsTableExists asks INFORMATION_SCHEMA
' whether a base table exists on a DBsetting connection, and can open and close that connection
' itself. UpgradeUserPrivileges uses the global g_DestDbsetting connection to regrant every
' privilege to groups named admin inside one SQL transaction.
Imports System
Imports DevExpress.XtraEditors
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms
Imports DevExpress.Utils

Partial Public Class XtraFrmMigration
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Structure for version (2_1_6 -> 3_0_1)"
    ''' <summary>
    ''' Each call throws away the previous table, so entries from an earlier call never survive.
    ''' Keys are table names, and each value is a MigrateInfo whose first argument is an array of
    ''' column names, or Nothing for several detail tables. Hashtable.Add throws ArgumentException
    ''' on a repeated key, so a name may be added once per path through the flag checks. The
    ''' Hashtable uses the default case-sensitive comparer, so keys such as "Packing" and "UOM" must
    ''' be looked up in exactly that case.
    ''' </summary>
    Public Sub GetTableListWithKeyForV216To301()
        m_HSMigrateTable = Nothing
        ' The New Hashtable alone replaces the old reference, so the Nothing assignment adds
        ' nothing. A Hashtable does not enumerate in insertion order, so the order of these Add
        ' calls sets no processing order.
        m_HSMigrateTable = New Hashtable
        ' Archive message tables are added only in the full build, so code that iterates the table
        ' in the free build never sees them.
        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("alert_archive_msg_inventory", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("alert_archive_msg_reserve", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("alert_archive_msg_shelf_life", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        End If
        m_HSMigrateTable.Add("alert_configuration", New MigrateInfo(New String() {"company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("alert_item_filter", New MigrateInfo(New String() {"alert_id", "item_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("alert_parameter", New MigrateInfo(New String() {"alert_id", "parameter1", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("alert_sel_event", New MigrateInfo(New String() {"alert_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("alert_statistic_details", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("alert_trigger_msg_inventory", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("alert_trigger_msg_reserve", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("alert_trigger_msg_shelf_life", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        End If
        m_HSMigrateTable.Add("alert_user_email", New MigrateInfo(New String() {"alert_id", "email", "userid"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("chronos_system", New MigrateInfo(New String() {"company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("company_profile", New MigrateInfo(New String() {"company_name"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("customize_reports", New MigrateInfo(New String() {"report_name", "company_name"}, String.Empty, String.Empty, False, False, -1, Nothing, False, Nothing, Nothing))
        ' The two customer entries differ only in the sixth argument: 20 in the free build, -1
        ' otherwise.
        If g_IsFreeVersion Then
            m_HSMigrateTable.Add("customer", New MigrateInfo(New String() {"cust_code", "company_id"}, String.Empty, String.Empty, True, True, 20, Nothing, False, Nothing, Nothing))
        Else
            m_HSMigrateTable.Add("customer", New MigrateInfo(New String() {"cust_code", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        End If
        ' customer_sub has no key columns and names "customer" as its seventh argument, which
        ' matches another key in this table. item_sub and supplier_sub also name a parent key
        ' there.
        m_HSMigrateTable.Add("customer_sub", New MigrateInfo(Nothing, String.Empty, String.Empty, False, True, -1, "customer", False, Nothing, Nothing))

        ' In the free build item_master differs in two arguments: the sixth is 60 instead of -1,
        ' and the ninth is "id" instead of Nothing.
        If g_IsFreeVersion Then
            m_HSMigrateTable.Add("item_master", New MigrateInfo(New String() {"item_code", "company_id"}, String.Empty, String.Empty, True, True, 60, Nothing, False, "id", Nothing))
        Else
            m_HSMigrateTable.Add("item_master", New MigrateInfo(New String() {"item_code", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        End If
        m_HSMigrateTable.Add("item_sub", New MigrateInfo(New String() {"item_id"}, String.Empty, String.Empty, False, True, -1, "item_master", False, Nothing, Nothing))
        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("edit_audit", New MigrateInfo(New String() {"txn_no"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("edit_sr_movement", New MigrateInfo(New String() {"txn_no"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
            ' edit_stock is one of the entries whose second and third arguments are column names,
            ' here stockedit_no and txn_no; most entries pass empty strings there.
            m_HSMigrateTable.Add("edit_stock", New MigrateInfo(New String() {"txn_no"}, "stockedit_no", "txn_no", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("hit_rank", New MigrateInfo(New String() {"rank_code", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        End If

        ' IN_original and OUT_original pass False for both booleans, as do customize_reports, the
        ' two per-location hit rank tables, stock_release_detail, stock_reserve_detail and
        ' um_group_privileges.
        m_HSMigrateTable.Add("IN_original", New MigrateInfo(New String() {"field_name"}, String.Empty, String.Empty, False, False, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("IN_setting", New MigrateInfo(New String() {"field_name", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))

        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("inventory", New MigrateInfo(New String() {"item_code", "uom", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("inventory_detail", New MigrateInfo(New String() {"item_code", "uom", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("inventory_detail_hist", New MigrateInfo(New String() {"item_code", "uom", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("inventory_hist", New MigrateInfo(New String() {"item_code", "uom", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        End If

        m_HSMigrateTable.Add("item_category", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("item_group", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("item_hit_rank", New MigrateInfo(New String() {"item_code", "item_uom", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("item_hit_rank_archive", New MigrateInfo(New String() {"item_code", "item_uom", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        End If

        m_HSMigrateTable.Add("item_packing", New MigrateInfo(New String() {"item_id", "packing", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("item_uom", New MigrateInfo(New String() {"item_id", "uom_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))

        ' Key arrays run from one column to four; item_uom_matrix is the only entry with four.
        m_HSMigrateTable.Add("item_uom_matrix", New MigrateInfo(New String() {"item_id", "uom_x", "uom_y", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))

        m_HSMigrateTable.Add("label_format", New MigrateInfo(New String() {"label_name", "company_id"}, "label_no", "label_id", False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("label_operation_rel", New MigrateInfo(New String() {"label_id", "print_function_id", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("label_print_function_type", New MigrateInfo(New String() {"code"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("label_print_item_type", New MigrateInfo(New String() {"code", "print_func_type"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))

        m_HSMigrateTable.Add("location_drawing", New MigrateInfo(New String() {"draw_id", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        ' location_main is one of three entries, with stock_release and stock_reserve, whose last
        ' argument is a string array naming other tables.
        m_HSMigrateTable.Add("location_main", New MigrateInfo(New String() {"lct_code"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, New String() {"location_hit_rank", "item_hitrank_perloc"}))

        m_HSMigrateTable.Add("location_fixed_item", New MigrateInfo(New String() {"lct_code", "item_code", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("item_hitrank_perloc", New MigrateInfo(New String() {"item_code", "item_uom", "company_id"}, String.Empty, String.Empty, False, False, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("location_hit_rank", New MigrateInfo(New String() {"lct_code"}, String.Empty, String.Empty, False, False, -1, Nothing, False, Nothing, Nothing))
        End If
        m_HSMigrateTable.Add("location_product", New MigrateInfo(New String() {"lct_id", "item_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("OUT_original", New MigrateInfo(New String() {"field_name"}, String.Empty, String.Empty, False, False, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("OUT_setting", New MigrateInfo(New String() {"field_name", "company_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("Packing", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("payment_term", New MigrateInfo(New String() {"code"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("item_purchase_label", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("item_selling_label", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("pictures", New MigrateInfo(New String() {"kfilename"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("shipping_method", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, False, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("shipping_term", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, False, -1, Nothing, False, Nothing, Nothing))
        If Not g_IsFreeVersion Then
            m_HSMigrateTable.Add("sr_movement", New MigrateInfo(New String() {"txn_no"}, "sr_move", "txn_no", False, True, -1, Nothing, False, Nothing, Nothing))
            ' stock is the only entry with True as its eighth argument.
            m_HSMigrateTable.Add("stock", New MigrateInfo(New String() {"serial_no"}, "serial_no", "serial_no", False, True, -1, Nothing, True, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_release", New MigrateInfo(New String() {"txn_no"}, "release_no", "txn_no", False, True, -1, Nothing, False, Nothing, New String() {"stock_release_detail"}))
            ' The two detail tables listed by stock_release and stock_reserve have no key columns
            ' and False for both booleans. The stock take and transfer detail entries below pass
            ' True for the fifth argument instead.
            m_HSMigrateTable.Add("stock_release_detail", New MigrateInfo(Nothing, "", "", False, False, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_reserve", New MigrateInfo(New String() {"txn_no"}, "reserve_no", "txn_no", False, True, -1, Nothing, False, Nothing, New String() {"stock_reserve_detail"}))
            m_HSMigrateTable.Add("stock_reserve_detail", New MigrateInfo(Nothing, "", "", False, False, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_take_detail", New MigrateInfo(Nothing, "", "", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_take_summ", New MigrateInfo(Nothing, "", "", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_take", New MigrateInfo(New String() {"txn_no"}, "stocktake_no", "txn_no", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_transfer_master", New MigrateInfo(New String() {"txn_no"}, "stock_transfer_no", "txn_no", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_transfer_before", New MigrateInfo(Nothing, "", "", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("stock_transfer_after", New MigrateInfo(Nothing, "", "", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("storage", New MigrateInfo(New String() {"lct_id", "serial_no"}, "seq_no", "sr_seq_no", False, True, -1, Nothing, False, Nothing, Nothing))
        End If
        ' As with customer, the free build passes 20 as the sixth argument for supplier and -1
        ' otherwise.
        If g_IsFreeVersion Then
            m_HSMigrateTable.Add("supplier", New MigrateInfo(New String() {"supp_code", "company_id"}, "", "", True, True, 20, Nothing, False, Nothing, Nothing))
        Else
            m_HSMigrateTable.Add("supplier", New MigrateInfo(New String() {"supp_code", "company_id"}, "", "", True, True, -1, Nothing, False, Nothing, Nothing))
        End If

        ' supplier_sub points back to "supplier" through its seventh argument, just as
        ' customer_sub points to customer.
        m_HSMigrateTable.Add("supplier_sub", New MigrateInfo(Nothing, "", "", False, True, -1, "supplier", False, Nothing, Nothing))
        m_HSMigrateTable.Add("UOM", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("txn_task", New MigrateInfo(New String() {"code", "company_id"}, String.Empty, String.Empty, True, False, -1, Nothing, False, Nothing, Nothing))
        If Not g_IsFreeVersion Then
            ' sales_order is the only entry whose second argument is a column name while the third
            ' is empty.
            m_HSMigrateTable.Add("sales_order", New MigrateInfo(New String() {"sales_order_no", "company_id"}, "so_no", String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
            ' Each detail entry in this block keys on a single id column and names its header
            ' table as the seventh argument.
            m_HSMigrateTable.Add("sales_order_detail", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, False, -1, "sales_order", False, Nothing, Nothing))
            m_HSMigrateTable.Add("picking", New MigrateInfo(New String() {"txn_no", "company_id"}, "picking_no", "txn_no", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("picking_detail", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, False, -1, "picking", False, Nothing, Nothing))
            m_HSMigrateTable.Add("picking_invoice", New MigrateInfo(New String() {"invoice_no", "company_id"}, "inv_no", "invoice_no", False, True, -1, Nothing, False, Nothing, Nothing))
            m_HSMigrateTable.Add("picking_invoice_detail", New MigrateInfo(New String() {"id"}, String.Empty, String.Empty, True, False, -1, "picking_invoice", False, Nothing, Nothing))
        End If
        ' The user management tables are added in both builds. um_group_privileges is also the
        ' table that UpgradeUserPrivileges rewrites for admin groups.
        m_HSMigrateTable.Add("um_user", New MigrateInfo(New String() {"userid", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("um_group", New MigrateInfo(New String() {"group_name", "company_id"}, String.Empty, String.Empty, True, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("um_user_group", New MigrateInfo(New String() {"userid", "group_id"}, String.Empty, String.Empty, False, True, -1, Nothing, False, Nothing, Nothing))
        m_HSMigrateTable.Add("um_group_privileges", New MigrateInfo(New String() {"group_id", "privileges_id"}, String.Empty, String.Empty, False, False, -1, Nothing, False, Nothing, Nothing))
    End Sub

    ''' <summary>
    ''' Check table is exists or not
    ''' </summary>
    Public Function IsTableExists(ByRef dbset As DBsetting, ByVal TableName As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        ' Starts as True and is cleared only when the query yields no usable name, so the result
        ' is True unless one of the three checks below fires.
        Dim tableExists As Boolean = True
        Try
            ' When OpenConnection is False, the caller must already have dbset's connection open,
            ' and it is left open afterwards.
            If OpenConnection Then
                dbset.OpenDB()
            End If

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            ' TABLE_TYPE = 'BASE TABLE' excludes views, and there is no schema filter, so a table
            ' of that name in any schema counts. Upper-casing both sides makes the match ignore
            ' case; for example, passing "uom" matches a table named UOM.
            cmd.CommandText = "select table_name as Name from INFORMATION_SCHEMA.Tables where TABLE_TYPE ='BASE TABLE' and upper(table_name)=@TableName; "
            cmd.Parameters.AddWithValue("@TableName", TableName.ToUpper)

            ' ExecuteScalar returns Nothing when no row matches, and each check runs the query
            ' again. The checks must stay in this order so that the String conversion and Trim in
            ' the last branch never receive DBNull or Nothing.
            If Convert.IsDBNull(cmd.ExecuteScalar) Then
                tableExists = False
            ElseIf cmd.ExecuteScalar Is Nothing Then
                tableExists = False
            ElseIf CType(cmd.ExecuteScalar, String).Trim = String.Empty Then
                tableExists = False
            End If
        Catch ex As SqlException
            ' Only SqlException is caught; it is shown in a message box, and the function then
            ' returns whatever tableExists holds at that point. Other exceptions propagate once
            ' the Finally block has run.
            MsgBox(ex.Message)
        Finally
            ' Closes the connection only when this call opened it, matching the OpenDB above.
            If OpenConnection Then
                dbset.CloseDB()
            End If
        End Try

        Return tableExists
    End Function

    ''' <summary>
    ''' Returns True only when the delete, the insert and the commit all succeed. On SqlException it
    ''' shows the message and returns False; other exception types propagate after the Finally block
    ''' closes the connection.
    ''' </summary>
    Public Function UpgradeUserPrivileges() As Boolean
        Try
            g_DestDbsetting.OpenDB()
            Using cmd As New SqlClient.SqlCommand

                cmd.Connection = g_DestDbsetting.DBConnection

                ' The transaction is driven by plain SQL text on this one connection, so the
                ' delete, the insert and the commit must all run through the same cmd on the same
                ' open connection.
                cmd.CommandText = "BEGIN TRANSACTION"
                cmd.ExecuteNonQuery()

                ' Removes every existing privilege row of each group named admin first, so that
                ' the insert below does not add the same group and privilege pairs a second time.
                cmd.CommandText = "DELETE FROM um_group_privileges where group_id in (select group_id from um_group where group_name='admin');"
                cmd.ExecuteNonQuery()

                ' The comma join is a cross join: each admin group row is paired with every
                ' um_privileges row and keeps that group's company_id. For example, two companies
                ' that each have an admin group, with 40 privileges, give 80 new rows.
                cmd.CommandText = "INSERT INTO um_group_privileges (group_id, privileges_id, company_id) " & _
                                  "select t1.group_id, um_privileges.id, t1.company_id " & _
                                  "from (select * from um_group where group_name='admin') as t1, um_privileges ;"
                cmd.ExecuteNonQuery()

                ' Reached only when both statements succeeded; any exception above skips the
                ' commit and goes straight to the handlers.
                cmd.CommandText = "COMMIT TRANSACTION"
                cmd.ExecuteNonQuery()
                ' Returning inside Using still disposes cmd and runs the Finally block, so the
                ' connection is also closed on success.
                Return True
            End Using
        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            ' Runs on every path, including success and uncaught exceptions, so the connection
            ' opened at the top is always handed back to CloseDB.
            g_DestDbsetting.CloseDB()
        End Try

        ' Reached only after a caught SqlException, because the success path returns inside the
        ' Using block.
        Return False
    End Function

#End Region

End Class

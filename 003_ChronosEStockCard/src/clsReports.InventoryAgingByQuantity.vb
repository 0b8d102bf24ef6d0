' Splits each item's inventory quantities into age buckets of 0–30, 31–60, 61–90, 91-and-up and
' beyond-365 days, counted back from a reference date the caller supplies, and loads the result
' into the caller's DataSet. Both methods run the same steps: check the date, build the SQL in the
' shared StringBuilder, open the DBsetting connection, fill table clsGenerateCardTable_ItemDetails
' through the shared adapter, then dispose the adapter and close the connection. On an exception,
' each method sets isThereError, shows a message box and still returns the DataSet it was given.
Option Explicit On

Imports System.Text

Partial Public Class clsReports

    ''' <summary>
    ''' Both methods share this adapter. Each call replaces it with a new instance and disposes it
    ''' at the end, so two calls on the same instance must not overlap.
    ''' </summary>
    Private m_daInventoryAging As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Both methods share this SQL buffer. It is rebuilt on each call and set to Nothing when the
    ''' call ends, on both the success and error paths.
    ''' </summary>
    Private m_sbInventoryAgingSql As System.Text.StringBuilder

#Region "Reports 4"
#Region "Inventory Aging"
    ''' <summary>
    ''' Returns one row per item in lists_of_items, left-joined to a subquery of bucket sums per
    ''' day, so an item with no qualifying entries still appears, with NULL sums. An intRowLimit of
    ''' -1 means no limit; any other value, including 0, becomes a TOP clause. stritemwhereclause is
    ''' placed inside the subquery, so it must use the aliases ei and ent.
    ''' </summary>
    Public Function GetInventoryAgingByQuantity(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, ByVal ReferenceDate As String, Optional ByVal stritemwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strPagingRowlimit As String = ""
        If intRowLimit <> -1 Then
            strPagingRowlimit = "TOP " & intRowLimit
        End If
        Try
            ' If IsDate rejects the reference date, the call ends before any database work,
            ' returns ds unchanged and leaves isThereError as it was.
            If IsDate(ReferenceDate) = False Then
                Return ds
            End If
            m_daInventoryAging = New SqlClient.SqlDataAdapter
            m_sbInventoryAgingSql = New StringBuilder
            m_sbInventoryAgingSql.Append("SELECT " & strPagingRowlimit & " a.Item_Code, a.Item_Description, a.Item_Description_Long, ")
            m_sbInventoryAgingSql.Append("sum(PC.quantity_0_to_30) as quantity_0_to_30, ")
            m_sbInventoryAgingSql.Append("sum(PC.quantity_31_to_60) as quantity_31_to_60, ")
            m_sbInventoryAgingSql.Append("sum(PC.quantity_61_to_90) as quantity_61_to_90, ")
            m_sbInventoryAgingSql.Append("sum(PC.quantity_91_and_up) as quantity_91_and_up, ")
            m_sbInventoryAgingSql.Append("sum(PC.beyond_365_days) as quantity_beyond_365_days, ")
            ' Every subquery row for an item carries the same correlated stock_on_hand, and
            ' DISTINCT collapses those repeats. For example, three rows that each hold 50 sum to
            ' 50, not 150.
            m_sbInventoryAgingSql.Append("sum(DISTINCT PC.stock_on_hand) as stock_on_hand_quantity ")
            ' Entries whose entry_code is 'BG' or 'BF' are dated one day after their
            ' reconciliation date for bucketing. stock_on_hand adds up every entry of the item up
            ' to the reference date, with no positive-quantity filter, so it is a net balance
            ' while the buckets count only positive lines.
            m_sbInventoryAgingSql.Append("FROM lists_of_items a LEFT JOIN ( SELECT CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,ei.date_of_reconciliation) ELSE ei.date_of_reconciliation END as Date, stock_on_hand = (select sum(qty_inventory_count) from view_inventory_entries where item_code = ei.item_code And company_id = ei.company_id And date_of_reconciliation <= CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)), ")
            m_sbInventoryAgingSql.Append("sum(case when (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,ei.date_of_reconciliation) ")
            m_sbInventoryAgingSql.Append("ELSE ei.date_of_reconciliation END) ")
            ' This bucket runs from 30 days before to one day after the reference date, inclusive
            ' at both ends. A 'BG' or 'BF' entry reconciled on the reference day is shifted to the
            ' next day and still counts here.
            m_sbInventoryAgingSql.Append("BETWEEN DATEADD(d,-30,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,1,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) then qty_inventory_count else 0 end) as quantity_0_to_30, ")
            m_sbInventoryAgingSql.Append("sum(case when (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,ei.date_of_reconciliation) ")
            m_sbInventoryAgingSql.Append("ELSE ei.date_of_reconciliation END) ")
            m_sbInventoryAgingSql.Append("BETWEEN DATEADD(d,-60,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,-31,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) then qty_inventory_count else 0 end) as quantity_31_to_60, ")
            m_sbInventoryAgingSql.Append("sum(case when (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,ei.date_of_reconciliation) ")
            m_sbInventoryAgingSql.Append("ELSE ei.date_of_reconciliation END) ")
            m_sbInventoryAgingSql.Append("BETWEEN DATEADD(d,-90,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,-61,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) then qty_inventory_count else 0 end) as quantity_61_to_90, ")
            m_sbInventoryAgingSql.Append("sum(case when (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,ei.date_of_reconciliation) ")
            m_sbInventoryAgingSql.Append("ELSE ei.date_of_reconciliation END) ")
            m_sbInventoryAgingSql.Append("BETWEEN DATEADD(yy,-100,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,-91,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) then qty_inventory_count else 0 end) as quantity_91_and_up, ")
            m_sbInventoryAgingSql.Append("sum(case when (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,ei.date_of_reconciliation) ")
            m_sbInventoryAgingSql.Append("ELSE ei.date_of_reconciliation END) ")
            ' The 91-and-up bucket reaches back 100 years, so it also holds everything counted
            ' here. An entry 400 days old appears in both quantity_91_and_up and beyond_365_days,
            ' and the two columns must not be added together.
            m_sbInventoryAgingSql.Append("<= DATEADD(d,-366,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) then qty_inventory_count else 0 end) as beyond_365_days, ")
            m_sbInventoryAgingSql.Append("ei.company_id, ei.item_code ")
            m_sbInventoryAgingSql.Append("FROM view_inventory_entries ei inner join entries ent ON ei.entry_id=ent.id ")
            m_sbInventoryAgingSql.Append("WHERE ei.company_id = " & company_id & " ")
            ' Negative lines are kept out of the buckets here, but they still reduce the
            ' correlated stock_on_hand.
            m_sbInventoryAgingSql.Append("AND ei.qty_inventory_count>0 ")
            If stritemwhereclause.ToString <> String.Empty Then
                m_sbInventoryAgingSql.Append(" AND " & stritemwhereclause)
            End If
            ' The subquery is already limited to one company, so the outer grouping gives one row
            ' per item. The company is NULL for an item that has no qualifying entries.
            m_sbInventoryAgingSql.Append("group by ei.company_id, ent.entry_code, ei.date_of_reconciliation, ei.item_code) PC ON a.item_code = PC.item_code GROUP BY a.item_code, a.Item_Description, a.Item_Description_Long, pc.company_id ")
            dbconn.OpenDB()
            m_daInventoryAging.SelectCommand = New SqlClient.SqlCommand
            m_daInventoryAging.SelectCommand.Connection = dbconn.DBConnection
            m_daInventoryAging.SelectCommand.CommandText = m_sbInventoryAgingSql.ToString
            m_daInventoryAging.SelectCommand.CommandTimeout = NormalCmdTimeout
            ' Fill adds rows to the named table and creates it if it is missing. Rows already in
            ' ds are kept, so a DataSet reused across calls accumulates rows unless the caller
            ' clears it.
            m_daInventoryAging.Fill(ds, "clsGenerateCardTable_ItemDetails")
            m_daInventoryAging.Dispose()
            dbconn.CloseDB()
            m_sbInventoryAgingSql = Nothing
        Catch ex As Exception
            ' Nothing in these methods resets isThereError to False, so after several calls it
            ' shows only that at least one of them failed.
            isThereError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            m_daInventoryAging.Dispose()
            dbconn.CloseDB()
            m_sbInventoryAgingSql = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Reads the entries view directly, with no item master join and no row limit, and returns one
    ''' row per item and company. Items without entries are therefore absent. stritemwhereclause
    ''' must use the alias read_entries here.
    ''' </summary>
    Public Function GetInventoryAgingStockByQuantity(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, ByVal ReferenceDate As String, Optional ByVal stritemwhereclause As String = "") As DataSet
        Try
            If IsDate(ReferenceDate) = False Then
                Return ds
            End If
            m_daInventoryAging = New SqlClient.SqlDataAdapter
            m_sbInventoryAgingSql = New StringBuilder
            m_sbInventoryAgingSql.Append("SELECT read_entries.item_code, ")
            m_sbInventoryAgingSql.Append("read_entries.company_id, ")
            ' stock_on_hand is a conditional sum over the same rows as the buckets, so entries
            ' after the reference date are read but add 0. There is no positive-quantity filter,
            ' so these buckets are net of negative lines.
            m_sbInventoryAgingSql.Append("SUM(CASE WHEN read_entries.date_of_reconciliation <= CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime) THEN read_entries.qty_inventory_count ELSE 0 END) AS 'stock_on_hand', ")
            m_sbInventoryAgingSql.Append("SUM(CASE WHEN (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,read_entries.date_of_reconciliation) ELSE read_entries.date_of_reconciliation END) BETWEEN DATEADD(d,-30,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,1,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) THEN read_entries.qty_inventory_count ELSE 0 END) AS 'quantity_0_to_30', ")
            m_sbInventoryAgingSql.Append("SUM(CASE WHEN (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,read_entries.date_of_reconciliation) ELSE read_entries.date_of_reconciliation END) BETWEEN DATEADD(d,-60,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,-31,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) THEN read_entries.qty_inventory_count ELSE 0 END) AS 'quantity_31_to_60', ")
            m_sbInventoryAgingSql.Append("SUM(CASE WHEN (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,read_entries.date_of_reconciliation) ELSE read_entries.date_of_reconciliation END) BETWEEN DATEADD(d,-90,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,-61,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) THEN read_entries.qty_inventory_count ELSE 0 END) AS 'quantity_61_to_90', ")
            m_sbInventoryAgingSql.Append("SUM(CASE WHEN (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,read_entries.date_of_reconciliation) ELSE read_entries.date_of_reconciliation END) BETWEEN DATEADD(yy,-100,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) AND DATEADD(d,-91,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) THEN read_entries.qty_inventory_count ELSE 0 END) AS 'quantity_91_and_up', ")
            m_sbInventoryAgingSql.Append("SUM(CASE WHEN (CASE WHEN (ent.entry_code = 'BG' OR ent.entry_code = 'BF') THEN DATEADD(d,1,read_entries.date_of_reconciliation) ELSE read_entries.date_of_reconciliation END) <= DATEADD(d,-366,CAST('" & Format(CDate(ReferenceDate), machine_format) & "' AS datetime)) THEN read_entries.qty_inventory_count ELSE 0 END) AS 'beyond_365_days' ")
            ' With the LEFT JOIN, a row without a matching entries record has a NULL entry_code
            ' and keeps its unshifted date. The EXISTS test compares each row with the same view
            ' on item_code and stock_card_no, so any row with both values non-NULL passes by
            ' matching itself.
            m_sbInventoryAgingSql.Append("FROM view_inventory_entries read_entries LEFT JOIN entries ent ON read_entries.entry_id=ent.id WHERE EXISTS (SELECT 1 FROM view_inventory_entries buffer_entries WHERE read_entries.item_code=buffer_entries.item_code and read_entries.stock_card_no=buffer_entries.stock_card_no) AND read_entries.company_id = " & company_id)
            If stritemwhereclause.ToString <> String.Empty Then
                m_sbInventoryAgingSql.Append(" AND " & stritemwhereclause)
            End If
            m_sbInventoryAgingSql.Append(" GROUP BY read_entries.item_code, read_entries.company_id ")
            dbconn.OpenDB()
            m_daInventoryAging.SelectCommand = New SqlClient.SqlCommand
            m_daInventoryAging.SelectCommand.Connection = dbconn.DBConnection
            m_daInventoryAging.SelectCommand.CommandText = m_sbInventoryAgingSql.ToString
            m_daInventoryAging.SelectCommand.CommandTimeout = NormalCmdTimeout
            m_daInventoryAging.Fill(ds, "clsGenerateCardTable_ItemDetails")
            m_daInventoryAging.Dispose()
            dbconn.CloseDB()
            m_sbInventoryAgingSql = Nothing
        Catch ex As Exception
            isThereError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            m_daInventoryAging.Dispose()
            m_sbInventoryAgingSql = Nothing
        End Try
        Return ds
    End Function

#End Region
#End Region

End Class

' Each public function builds one T-SQL report query as text and runs it against the caller's
' connection. The result rows are loaded into the DataSet the caller passes in, under a fixed
' table name. Every call follows the same path: build the SQL in strSQLCmd, open dbconn, point the
' shared adapter da at it, Fill, dispose, then close. On any exception the code sets
' goClass.GetAppSetting.ev to True, shows the message in a DevExpress box, and still returns the
' DataSet. The da and strSQLCmd fields are overwritten by every call, so calls on one instance
' must not overlap.
#Region "Imports"

Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
#End Region

Partial Public Class clsReports

    ''' <summary>
    ''' Inside each method the parameter also named ds shadows this field, so only Me.ds reaches it;
    ''' every Fill writes into the parameter.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' A new adapter is created at the start of each query and disposed once Fill returns or fails.
    ''' </summary>
    Private da As SqlDataAdapter
    ''' <summary>
    ''' Each query rebuilds this builder from scratch; most methods set it to Nothing afterwards.
    ''' </summary>
    Private strSQLCmd As StringBuilder
    Private aar As New ArrayList

#Region "Reports"

#Region "Item Reserve Transaction Report"

    ''' <summary>
    ''' Returns the caller's DataSet with a table named "ItemReserveBalByTxn_CTE" added or extended,
    ''' holding one row per transaction of type 53 with its summed quantity balance. Because Fill
    ''' appends rows, reusing the same DataSet for a second call adds a second set of rows unless
    ''' the table is cleared first.
    ''' </summary>
    Public Function GetItemReserveSummarybyTxn(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strSQL As String = "SELECT"

        ' -1 means no limit. Any other value becomes a TOP clause inside the CTE: for example, 50
        ' gives "SELECT TOP 50 SUM(...)", which caps the grouped rows and not the raw balance
        ' rows.
        If intRowLimit <> -1 Then
            strSQL = "SELECT TOP " & intRowLimit
        End If

        Try

            da = New SqlDataAdapter
            strSQLCmd = New StringBuilder

            ' The balance is in minus out per row, with NULL read as 0: qty_in 10 and qty_out 3
            ' give 7, and qty_in 10 with qty_out NULL gives 10. SUM then adds these across the
            ' transaction's rows.
            strSQLCmd.Append("WITH ItemReserveBalByTxn_CTE As (" & strSQL & " SUM(ISNULL(a.qty_in,0) - ISNULL(a.qty_out,0)) as Item_Reserved_Balance,b.txn_id, b.type_id,b.txn_no,b.txn_date,b.txn_speedcode as 'Contract No.',losing_party,gaining_party ,b.txn_remark ")
            strSQLCmd.Append("FROM transaction_balance as a INNER JOIN [transaction] as b ON (a.transaction_id = b.txn_id and a.company_id = b.company_id ) ")
            ' Every join also matches company_id, so rows from another company can never pair up
            ' even when the ids collide.
            strSQLCmd.Append("INNER JOIN item_info as c ON (c.item_info_id = a.item_id and c.company_id = b.company_id ) where b.type_id = 53 ")
            strSQLCmd.Append("and b.company_id = " & company_id)

            ' The extra condition is raw SQL placed inside the CTE before GROUP BY, so it must use
            ' the table aliases a, b and c. It filters rows before they are summed.
            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            ' Grouping on every non-aggregate column gives one row per transaction, with its
            ' header fields repeated beside the summed balance.
            strSQLCmd.Append(" group by b.txn_id,b.type_id,b.txn_no ,b.txn_date,losing_party,gaining_party ,b.txn_speedcode, b.txn_remark )")
            strSQLCmd.Append("SELECT * from ItemReserveBalByTxn_CTE")


            ' The connection is opened only after the SQL text is complete, so an error while
            ' building the SQL never leaves it open.
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            ' The timeout comes from the shared application settings, so every report here waits
            ' the same length of time.
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            ' Fill adds the rows to the named table in the caller's DataSet, creating the table if
            ' it does not exist.
            da.Fill(ds, "ItemReserveBalByTxn_CTE")
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing

        Catch ex As Exception
            ' The ev flag is the only signal of failure a caller can read; the returned DataSet
            ' may be unchanged or only partly filled.
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        End Try

        ' This is the same DataSet object that was passed in, not a copy.
        Return ds

    End Function

#End Region

#Region "Item Reserve Summary By Item Report (Group By Items And Txn)"

    ''' <summary>
    ''' Groups balances by storage bay, item and transaction for type 53, and fills table
    ''' "ItemReserveBalByItem" sorted by item id.
    ''' </summary>
    Public Function GetItemReserveSummarybyItem(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strSQL As String = "SELECT"

        If intRowLimit <> -1 Then
            strSQL = "SELECT TOP " & intRowLimit
        End If

        Try

            da = New SqlDataAdapter
            strSQLCmd = New StringBuilder

            ' The storage bay label joins four parts with two spaces: area name "A1" (or, with no
            ' area, location code "L1"), section "S2", rack row "R3" and bin "B4" give "A1  S2  R3
            ' B4". If any part is NULL, the whole label is NULL under SQL Server's default
            ' concatenation rule.
            strSQLCmd.Append("WITH ItemReserveBalByItem_CTE As (" & strSQL & " SUM(ISNULL(a.qty_in,0) - ISNULL(a.qty_out,0)) as Item_Reserved_Balance,ISNULL(g.area_name, f.loc_code) + '  '+ e.section_name + '  '+  d.rack_row + '  '+  c.bin as storagebay,c.item_info_id as [Item__ID],c.item_code as [Item No.], c.item_description as [Item Description], c.item_unit_desc as [Unit Description],b.txn_no,b.created_on as 'Created On',b.txn_date as [Date] ")
            strSQLCmd.Append("FROM transaction_balance as a INNER JOIN [transaction] as b ON (a.transaction_id = b.txn_id and a.company_id = b.company_id ) ")
            strSQLCmd.Append("INNER JOIN item_info as c ON (c.item_info_id = a.item_id and c.company_id = b.company_id ) ")
            strSQLCmd.Append("INNER JOIN location_staging_info as d ON (d.location_staging_id = a.loc_id and d.company_id = b.company_id ) ")
            strSQLCmd.Append("INNER JOIN location_codes as f ON (f.loc_id = d.loc_id and f.company_id = b.company_id ) ")
            strSQLCmd.Append("INNER JOIN location_section as e ON (e.section_id = d.section_id and e.company_id = b.company_id ) ")
            ' The area joins are outer joins so that sections with no area allocation still
            ' appear; ISNULL then falls back to the location code.
            strSQLCmd.Append("LEFT OUTER JOIN location_area_allocation as i ON (e.section_id = i.area_section_id and e.company_id = i.company_id ) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area as g ON (g.area_id= i.area_id and g.company_id = i.company_id ) ")
            strSQLCmd.Append("where b.type_id = 53 and b.company_id = " & company_id)

            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            ' SQL Server cannot group by a column alias, so the full storage bay expression is
            ' repeated here rather than naming storagebay.
            strSQLCmd.Append(" group by ISNULL(g.area_name, f.loc_code) + '  '+ e.section_name + '  '+  d.rack_row + '  '+  c.bin,c.item_info_id,c.item_code, c.item_description, c.item_unit_desc,b.txn_no,b.created_on  ,b.txn_date )")

            strSQLCmd.Append("SELECT * from ItemReserveBalByItem_CTE where company_id = " & company_id)
            ' Sorting by item id keeps all rows for one item together for the report grouping.
            strSQLCmd.Append(" order by [Item__ID]")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            ' The table name here differs from the CTE name, so callers must look for
            ' "ItemReserveBalByItem".
            da.Fill(ds, "ItemReserveBalByItem")
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing

        Catch ex As Exception
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        End Try

        Return ds

    End Function

#End Region

#Region "Item Reserve Summary By Item Report (Group By Items With Details)"

    ''' <summary>
    ''' Gives one row per item and storage location with the summed quantity and the average cost,
    ''' into table "ItemReserveSummaryByItemDetails", sorted by item code; unlike the others, this
    ''' method takes no row limit.
    ''' </summary>
    Public Function GetItemReserveSummaryByItemDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "") As DataSet

        Try

            da = New SqlDataAdapter
            Me.ds = New DataSet
            strSQLCmd = New StringBuilder

            ' The outer ISNULL turns an all-NULL sum into 0. Converting to DECIMAL(28,2) rounds
            ' the moving average cost to two places, so 12.345 is shown as 12.35.
            strSQLCmd.Append("SELECT ISNULL(SUM(ISNULL(a.qty_in,0) - ISNULL(a.qty_out,0)),0) as Item_Reserved_Qty,b.item_id as [Item_ID], b.item_code as [Item_Code], b.item_description as [Item_Description], b.item_unit_desc as [Item_Unit_Description], b.item_unit_desc_loose as [Item_Unit_Description_Loose], ISNULL(c.area_name, e.loc_code) + '  '+ d.section_name + '  '+  f.rack_row + '  '+  f.bin as [Storage_Bay] , CONVERT( DECIMAL(28, 2), b.item_moving_average_cost, 0) as [Average_Unit_Price] ")
            strSQLCmd.Append("FROM transaction_balance as a ")
            strSQLCmd.Append("INNER JOIN item_info as b ON b.item_info_id = a.item_id AND b.company_id = a.company_id ")
            strSQLCmd.Append("INNER JOIN [transaction] as t ON (t.txn_id = a.transaction_id and t.company_id=a.company_id) ")
            strSQLCmd.Append("INNER JOIN location_staging_info as f ON f.location_staging_id = a.loc_id AND f.company_id = a.company_id ")
            strSQLCmd.Append("INNER JOIN location_codes as e ON e.loc_id = f.loc_id AND e.company_id = f.company_id ")
            strSQLCmd.Append("INNER JOIN location_section as d ON d.section_id = f.section_id AND d.company_id = f.company_id ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area_allocation as g ON (d.section_id = g.area_section_id and d.company_id = g.company_id ) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area as h ON (h.area_id= g.area_id and h.company_id = g.company_id ) ")
            ' The 1=1 lets every following condition, including the optional caller clause, start
            ' with AND.
            strSQLCmd.Append("WHERE 1=1 and t.type_id = 53 and  a.company_id = " & company_id)

            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            ' The item's cost is in the GROUP BY because it is selected without an aggregate;
            ' items split into one row per distinct location combination.
            strSQLCmd.Append(" GROUP BY a.item_id, b.item_id, b.item_code, b.item_description, b.item_unit_desc, b.item_unit_desc_loose, b.item_moving_average_cost,e.loc_code,c.area_name,d.section_name,f.rack_row,f.bin " & _
                            " ORDER BY b.item_code ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            ' On failure this method closes the connection before disposing the adapter, the
            ' reverse of the success path; both orders leave nothing open.
            da.Fill(ds, "ItemReserveSummaryByItemDetails")
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing

        Catch ex As Exception
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            strSQLCmd = Nothing
        End Try

        Return ds

    End Function

#End Region

#Region "Item Reserve Details"

    ''' <summary>
    ''' Unlike the summaries, this lists each balance row on its own without summing, then filters
    ''' and sorts the CTE output. It fills table "ReportsPolicy".
    ''' </summary>
    Public Function GetItemReserveDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strSQL As String = "SELECT"

        If intRowLimit <> -1 Then
            strSQL = "SELECT TOP " & intRowLimit
        End If

        Try

            da = New SqlDataAdapter
            Me.ds = New DataSet
            strSQLCmd = New StringBuilder

            ' Reserved_Qty is computed per row: qty_in 8 with qty_out NULL gives 8, and qty_in
            ' NULL with qty_out 2 gives -2.
            strSQLCmd.Append("WITH ItemReserveDetail_CTE As (" & strSQL & " ISNULL(a.qty_in,0) - ISNULL(a.qty_out,0) as Reserved_Qty ,b.item_info_id as [Item__ID],b.item_code as [Item No.], b.item_description as [Item Description], b.item_unit_desc as [Unit Description],f.txn_no,f.created_on as 'Created On',f.txn_date as 'Reserved Date',ISNULL(g.area_name, e.loc_code) + '  '+ d.section_name + '  '+  c.rack_row + '  '+  c.bin as storagebay ")
            strSQLCmd.Append("FROM transaction_balance as a INNER JOIN item_info as b ON (b.company_id = a.company_id AND b.item_info_id=a.item_id) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_bay as z ON(z.company_id = b.company_id AND z.bay_id = b.location_bay_id) ")
            strSQLCmd.Append("INNER JOIN [transaction] as f ON (f.company_id = b.company_id AND f.txn_id=a.transaction_id) ")
            strSQLCmd.Append("INNER JOIN location_staging_info as c ON (c.company_id = a.company_id AND c.location_staging_id=a.loc_id) ")
            strSQLCmd.Append("INNER JOIN location_codes as e ON (e.company_id = a.company_id AND e.loc_id = c.loc_id) ")
            ' Section and area are outer joins here, so a location with no section still returns a
            ' row, but its storagebay is NULL because a NULL section makes the whole concatenation
            ' NULL.
            strSQLCmd.Append("LEFT OUTER JOIN location_section as d ON (d.section_id = c.section_id and d.company_id = c.company_id ) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area_allocation as h ON (d.section_id = h.area_section_id and d.company_id = h.company_id ) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area as g ON (g.area_id= h.area_id and g.company_id = h.company_id ) ")
            ' The company and type 53 filters sit inside the CTE, so the outer query sees only
            ' this company's rows.
            strSQLCmd.Append("WHERE f.type_id=53 and b.company_id = " & company_id & " ORDER BY [Item No.] ASC )")
            strSQLCmd.Append("SELECT * from ItemReserveDetail_CTE ")
            strSQLCmd.Append("where company_id = " & company_id)

            ' Here the caller's clause is applied to the CTE output, so it must use the output
            ' column names, such as [Item No.] or storagebay, rather than table aliases like b or
            ' f.
            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            strSQLCmd.Append(" order by [Item__ID]")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            ' GetItemReleaseDetails uses the same table name, so filling both into one DataSet
            ' mixes their rows in one table.
            da.Fill(ds, "ReportsPolicy")
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing

        Catch ex As Exception
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        End Try

        Return ds

    End Function

#End Region

#Region "Item Release Reserve Detail Report"

    ''' <summary>
    ''' Sums the negative quantity movements of type 53 transactions per item, transaction and
    ''' location, and fills table "ReportsPolicy" sorted by item id.
    ''' </summary>
    Public Function GetItemReleaseDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "") As DataSet

        Try

            da = New SqlDataAdapter
            Me.ds = New DataSet
            strSQLCmd = New StringBuilder

            strSQLCmd.Append("WITH ItemReleaseDetail_CTE As ( ISNULL(SUM(ISNULL(a.qty_in,0) - ISNULL(a.qty_out,0)),0) as Release_Qty ,b.item_id as [Item__ID],b.item_code as [Item No.], b.item_description as [Item Description], b.item_unit_desc as [Unit Description],f.txn_no,f.created_on as 'Created On',f.txn_date as 'Reserved Date',ISNULL(g.area_name, e.loc_code) + '  '+ d.section_name + '  '+  c.rack_row + '  '+  c.bin as storagebay ")
            strSQLCmd.Append("FROM transaction_balance as a INNER JOIN item_info as b ON (b.company_id = a.company_id AND b.item_info_id=a.item_id) ")
            strSQLCmd.Append("INNER JOIN [transaction] as f ON (f.company_id = b.company_id AND f.txn_id=a.transaction_id) ")
            strSQLCmd.Append("INNER JOIN location_staging_info as c ON (c.company_id = a.company_id AND c.location_staging_id=a.loc_id) ")
            strSQLCmd.Append("INNER JOIN location_codes as e ON (e.company_id = a.company_id AND e.loc_id = c.loc_id) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_section as d ON (d.section_id = c.section_id and d.company_id = c.company_id ) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area_allocation as h ON (d.section_id = h.area_section_id and d.company_id = h.company_id ) ")
            strSQLCmd.Append("LEFT OUTER JOIN location_area as g ON (g.area_id= h.area_id and g.company_id = h.company_id ) ")
            ' Only rows with a negative in or out quantity count: qty_in -5 with qty_out NULL adds
            ' -5 to Release_Qty, while a row with qty_in 5 is left out.
            strSQLCmd.Append("WHERE f.type_id=53 and (a.qty_in<0 or a.qty_out<0) and b.company_id = " & company_id & " ")

            ' The caller's clause lands inside the CTE before GROUP BY, so it filters raw rows and
            ' must use the aliases a, b, c, d, e, f or g.
            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            ' The location parts are grouped separately rather than as the built label, so two
            ' locations that produce the same label text still give separate rows.
            strSQLCmd.Append(" GROUP BY b.item_id,b.item_code, b.item_description, b.item_unit_desc,f.txn_no,f.created_on,f.txn_date ,c.rack_row,c.bin ,e.loc_code,d.section_name , g.area_name ) SELECT * from ItemReleaseDetail_CTE order by [Item__ID]")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            da.Fill(ds, "ReportsPolicy")
            da.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing

        Catch ex As Exception
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            strSQLCmd = Nothing
        End Try

        Return ds

    End Function

#End Region

#Region "Cycle Count Summary Report"

    ''' <summary>
    ''' Lists each counted balance row of type 58 transactions, showing counts split into full units
    ''' and loose pieces, into table "InventoryTransaction".
    ''' </summary>
    Public Function GetCycleCountSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strSQL As String = "SELECT"

        If intRowLimit <> -1 Then
            strSQL = "SELECT TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            strSQLCmd = New StringBuilder

            strSQLCmd.Append("WITH InvTrxn_CTE As (" & strSQL & " CONVERT(VARCHAR(30),e.txn_no) [Inventory Cycle NO.],CONVERT(VARCHAR(30),i.title_name) [Transaction Type],b.title_name as [Record Status],CONVERT(VARCHAR(30),d.created_by) [Counted By],CONVERT(VARCHAR(30),d.updated_by) [Verified By], ")
            ' The count is split by the item's unit size: qty 25 with item_unit_qty 12 gives 2
            ' units and 1 loose, and Total Counted Qty adds those two into 3. An item_unit_qty of
            ' 0 makes the query fail with a divide-by-zero error, which ends in the message box.
            strSQLCmd.Append("cast(d.qty/c.item_unit_qty AS Integer) [Counted Unit Qty],(d.qty%c.item_unit_qty) [Counted Loose Qty],cast(d.qty/c.item_unit_qty AS Integer)+(d.qty%c.item_unit_qty) as [Total Counted Qty], convert(varchar,d.created_on) as [Created Date], convert(varchar,d.updated_on) as [Verified Date] ")
            strSQLCmd.Append("FROM transaction_balance d ")
            strSQLCmd.Append("inner join item_info c on c.item_info_id=d.item_id and d.company_id=c.company_id ")
            strSQLCmd.Append("inner join title_info a on a.title_id=a.title_id and d.company_id=a.company_id ")
            ' Count rows link to their transaction through entry_id, and the term must match as
            ' well.
            strSQLCmd.Append("inner join [transaction] e on e.txn_id=d.entry_id and e.company_id=d.company_id and e.term_id=d.term_id ")
            strSQLCmd.Append("inner join title_info b on b.title_id=d.record_status and d.company_id=b.company_id ")
            strSQLCmd.Append("inner join general_info g on g.term_id=d.term_id and g.general_id=a.general_id and d.company_id=g.company_id ")
            strSQLCmd.Append("inner join title_info i on i.title_id=e.type_id and d.company_id=i.company_id ")
            ' The 1=1 lets the type and company filters and the caller's clause all be added with
            ' AND.
            strSQLCmd.Append("WHERE 1=1 AND e.type_id=58 ")
            strSQLCmd.Append("AND d.company_id =" & company_id)

            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            ' Sorting is on the converted text columns, so cycle numbers sort as strings: "10"
            ' comes before "9".
            strSQLCmd.Append(" )  SELECT * from InvTrxn_CTE order by [Inventory Cycle NO.], [Transaction Type] ASC")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            ' This method does not clear strSQLCmd or dispose the adapter in its error path; the
            ' next call replaces both.
            da.Fill(ds, "InventoryTransaction")
            da.Dispose()
            dbconn.CloseDB()

        Catch ex As Exception
            ' As elsewhere, failure is signalled only through the ev flag and the message box; the
            ' caller's DataSet comes back as it was.
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
        End Try

        Return ds
    End Function

#End Region

#Region "Cycle Count Statistic By Txn Report"

    ''' <summary>
    ''' Runs the same query as GetCycleCountSummary, but with dates formatted as dd/mm/yyyy, ordered
    ''' by created date then cycle number, into table "InventoryDetails".
    ''' </summary>
    Public Function GetCycleCountStatisticByTxn(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strSQL As String = "SELECT"

        If intRowLimit <> -1 Then
            strSQL = "SELECT TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            strSQLCmd = New StringBuilder

            strSQLCmd.Append("WITH InvTrxn_CTE As (" & strSQL & " CONVERT(VARCHAR(30),e.txn_no) [Inventory Cycle NO.],CONVERT(VARCHAR(30),i.title_name) [Transaction Type],b.title_name as [Record Status],CONVERT(VARCHAR(30),d.created_by) [Counted By],CONVERT(VARCHAR(30),d.updated_by) [Verified By], ")
            ' Style 103 formats dates as dd/mm/yyyy and drops the time, so 5 March 2021 becomes
            ' "05/03/2021".
            strSQLCmd.Append("cast(d.qty/c.item_unit_qty AS Integer) [Counted Unit Qty],(d.qty%c.item_unit_qty) [Counted Loose Qty],cast(d.qty/c.item_unit_qty AS Integer)+(d.qty%c.item_unit_qty) as [Total Counted Qty], convert(varchar,d.created_on,103) as [Created Date], convert(varchar,d.updated_on,103) as [Verified Date] ")
            strSQLCmd.Append("FROM transaction_balance d ")
            strSQLCmd.Append("inner join item_info c on c.item_info_id=d.item_id and d.company_id=c.company_id ")
            strSQLCmd.Append("inner join title_info a on a.title_id=a.title_id and d.company_id=a.company_id ")
            strSQLCmd.Append("inner join [transaction] e on e.txn_id=d.entry_id and e.company_id=d.company_id and e.term_id=d.term_id ")
            strSQLCmd.Append("inner join title_info b on b.title_id=d.record_status and d.company_id=b.company_id ")
            strSQLCmd.Append("inner join general_info g on g.term_id=d.term_id and g.general_id=a.general_id and d.company_id=g.company_id ")
            strSQLCmd.Append("inner join title_info i on i.title_id=e.type_id and d.company_id=i.company_id ")
            strSQLCmd.Append("WHERE 1=1 AND e.type_id=58 ")
            strSQLCmd.Append("AND d.company_id =" & company_id)

            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" AND " & strwhereclause)
            End If

            strSQLCmd.Append(" )  SELECT * from InvTrxn_CTE ")
            ' The dates are text, so the order goes by day first: "01/12/2021" sorts before
            ' "02/01/2021".
            strSQLCmd.Append("order by [Created Date],[Inventory Cycle NO.] ASC")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLCmd.ToString
            da.SelectCommand.CommandTimeout = goClass.GetAppSetting.Timeout

            ' A distinct table name lets both cycle count reports be filled into one DataSet
            ' without mixing their rows.
            da.Fill(ds, "InventoryDetails")
            da.Dispose()
            dbconn.CloseDB()

        Catch ex As Exception
            goClass.GetAppSetting.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
        End Try

        Return ds
    End Function

#End Region

#End Region

End Class

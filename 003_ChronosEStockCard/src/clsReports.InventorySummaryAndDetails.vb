' Runs five inventory report queries against SQL Server tables for quantity balances, purchase
' allocations, goods movements and locations, each loading one named table in a DataSet the caller
' supplies. Every method follows the same order: build the SQL in the shared sbSql buffer, open
' the DBsetting connection, attach a new command to the shared Adapter with
' myBase.SQLAdapterTimeOut, call Fill, then dispose the adapter and close the connection. Most
' queries read WITH (NOLOCK), so they do not wait on writers but may see uncommitted rows. On an
' error, a method sets myBase.ev, shows a message box and returns the DataSet as it stands.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors


Partial Public Class clsReports

    ''' <summary>
    ''' All five methods share this adapter and replace it on each call, so two report calls on the
    ''' same instance must not run at the same time.
    ''' </summary>
    Private Adapter As SqlDataAdapter
    ''' <summary>
    ''' Every method reuses this SQL buffer and sets it to Nothing after each call, on both the
    ''' success and error paths.
    ''' </summary>
    Private sbSql As StringBuilder


#Region "Inventory Reports - Data Retrieval"


    ''' <summary>
    ''' This function Gets the Inventory Summary report by Quantity.
    ''' </summary>
    ''' <param name="dbconn">Database Connection String</param>
    ''' <param name="company_id">Company ID</param>
    ''' <param name="ds">Typed DataSet</param>
    ''' <param name="strwhereclause">Additional Filter String</param>
    ''' <param name="intRowLimit">Number of records to be retrieved</param>
    ''' <returns>A typed Dataset</returns>
    Public Function GetInventorySummaryByQty(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        ' An intRowLimit of -1 means no row limit; any other value, including 0, is put into the
        ' query as a TOP clause.
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "TOP " & intRowLimit
        End If
        Try
            Adapter = New SqlDataAdapter
            sbSql = New StringBuilder
            sbSql.Append("SELECT " & strRowLimit & "dbo.IN_QUANTITY_BALANCE.WH_ID AS ''WarehouseKey'', ")
            sbSql.Append("dbo.IN_LOCATION.COMPANY_CODE, ")
            sbSql.Append("dbo.IN_LOCATION.CODE AS ''LOCATION_CODE'', ")
            sbSql.Append("dbo.IN_LOCATION.DESCRIPTION AS ''LOCATION_DESCRIPTION'', ")
            sbSql.Append("dbo.IN_QUANTITY_BALANCE.ITEM_ID AS ''ItemKey'', ")
            sbSql.Append("dbo.IN_ITEM.DESCRIPTION AS ''ITEM_DESCRIPTION'', ")
            sbSql.Append("dbo.IN_ITEM.EXTENDED_DESCRIPTION AS ''ITEM_EXTENDED_DESCRIPTION'', ")
            sbSql.Append("dbo.IN_ITEM.CODE AS ''ITEM_CODE'', ")
            sbSql.Append("dbo.IN_QUANTITY_BALANCE.QTY_REMAIN AS ''QTY_REMAIN'', ")
            sbSql.Append("dbo.IN_QUANTITY_BALANCE.UNIT_COST AS ''UNIT_COST'', ")
            ' Total cost is computed per balance row. For example, a QTY_REMAIN of 12 at a
            ' UNIT_COST of 2.50 gives 30.00.
            sbSql.Append("dbo.IN_QUANTITY_BALANCE.QTY_REMAIN * dbo.IN_QUANTITY_BALANCE.UNIT_COST AS ''TOTAL_COST'' ")
            sbSql.Append("FROM dbo.IN_QUANTITY_BALANCE WITH (NOLOCK)  ")
            sbSql.Append("INNER JOIN dbo.IN_ITEM WITH (NOLOCK) ")
            sbSql.Append("ON dbo.IN_ITEM.ID = dbo.IN_QUANTITY_BALANCE.ITEM_ID ")
            sbSql.Append("INNER JOIN dbo.IN_LOCATION WITH (NOLOCK) ")
            sbSql.Append("ON dbo.IN_LOCATION.ID = dbo.IN_QUANTITY_BALANCE.FK_LOCATION ")
            ' The company filter goes through the location's COMPANY_CODE. Balances whose
            ' FK_LOCATION has no IN_LOCATION row are already dropped by the inner join.
            sbSql.Append("WHERE dbo.IN_LOCATION.COMPANY_CODE = " & company_id)
            ' The extra filter is appended after the company test and before ORDER BY, so it may
            ' refer to the three dbo tables by their full names.
            If strwhereclause.ToString <> String.Empty Then
                sbSql.Append(" AND " & strwhereclause)
            End If
            sbSql.Append(" ORDER BY dbo.IN_ITEM.CODE ASC, dbo.IN_LOCATION.CODE ASC ")

            'opent connection
            dbconn.OpenDB()

            'create command object
            Adapter.SelectCommand = New SqlCommand()

            Adapter.SelectCommand.Connection = dbconn.DBConnection
            ' Fill puts the rows in table IN_QUANTITY_BALANCE of ds, creating the table if needed
            ' and keeping any rows already there.
            Adapter.SelectCommand.CommandText = sbSql.ToString
            Adapter.SelectCommand.CommandTimeout = myBase.SQLAdapterTimeOut

            'execute
            Adapter.Fill(ds, "IN_QUANTITY_BALANCE")

            Adapter.Dispose()
            dbconn.CloseDB()

            'clean up
            sbSql = Nothing
        Catch ex As Exception
            ' myBase.ev is the error flag for every method in this file. It is set on failure, and
            ' none of them resets it.
            myBase.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Adapter.Dispose()
            dbconn.CloseDB()
            sbSql = Nothing
        End Try

        Return ds
    End Function


    ''' <summary>
    ''' This function retrieves the ageing of the inventory items. 
    ''' </summary>
    ''' <param name="dbconn">Database Connection String</param>
    ''' <param name="company_id">Company ID</param>
    ''' <param name="ds">Typed DataSet</param>
    ''' <param name="strwhereclause">Additional Filter String</param>
    ''' <param name="intRowLimit">Number of records to be retrieved</param>
    ''' <returns>A typed Dataset</returns>
    Public Function GetInventoryDetailsByItem(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal bSorting As Boolean = True, Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' Ages purchase allocations against the current server date (GetDate) rather than a date
        ' from the caller. It returns a quantity and a value for each of five age buckets, per
        ' warehouse, item and unit.
        Try
            Dim strRowLimit As String = ""
            If intRowLimit <> -1 Then
                strRowLimit = "TOP " & intRowLimit
            End If

            Adapter = New SqlDataAdapter
            sbSql = New StringBuilder
            sbSql.Append("SELECT " & strRowLimit & "WAREHOUSE.WH_ID AS ''WarehouseKey'', ")
            sbSql.Append("ITEM.CODE AS ''ITEM_CODE'', ")
            sbSql.Append("ITEM.DESCRIPTION AS ''ITEM_DESCRIPTION'', ")
            sbSql.Append("ITEM.EXTENDED_DESCRIPTION AS ''ITEM_EXTENDED_DESCRIPTION'', ")
            sbSql.Append("CB.CODE AS ''UOM'', ")
            ' DateDiff in days counts midnight boundaries crossed, so an allocation dated late
            ' yesterday is 1 day old. For example, a balance of 10 at unit price 3 dated 45 days
            ' ago adds 10 to the 31–60 quantity and 30 to its total. A future date gives a
            ' negative difference and lands in the 30-day bucket.
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) <=30)  THEN (PA.BALANCE) ELSE (0) END) AS ''THIRTY_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) between 31 AND 60)  THEN (PA.BALANCE) ELSE (0) END) AS ''THIRTYONETOSIXTY_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) between 61 AND 90)  THEN (PA.BALANCE) ELSE (0) END) AS ''SIXTYONETONINETY_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) between 91 AND 120)  THEN (PA.BALANCE) ELSE (0) END) AS ''NINETYONETO120_DAYS_INVENTORY'', ")
            ' The 121-and-over bucket has no upper bound, so together the five buckets cover every
            ' allocation with a non-NULL DATE.
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) >= 121)  THEN (PA.BALANCE) ELSE (0) END) AS ''OVER120_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) <=30)  THEN (PA.BALANCE * PA.UNIT_PRICE) ELSE (0) END) AS ''TOTAL_THIRTY_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) between 31 AND 60)  THEN (PA.BALANCE * PA.UNIT_PRICE) ELSE (0) END) AS ''TOTAL_THIRTYONETOSIXTY_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) between 61 AND 90)  THEN (PA.BALANCE * PA.UNIT_PRICE) ELSE (0) END) AS ''TOTAL_SIXTYONETONINETY_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) between 91 AND 120)  THEN (PA.BALANCE * PA.UNIT_PRICE) ELSE (0) END) AS ''TOTAL_NINETYONETO120_DAYS_INVENTORY'', ")
            sbSql.Append("SUM(CASE WHEN (DateDiff(d,PA.DATE,GetDate()) >= 121)  THEN (PA.BALANCE * PA.UNIT_PRICE) ELSE (0) END) AS ''TOTAL_OVER120_DAYS_INVENTORY'' ")
            sbSql.Append("FROM dbo.IN_PURCHASE_ALLOCATION AS PA WITH (NOLOCK) ")
            ' ITEM is left-joined, but the inner joins that follow test ITEM columns, so
            ' allocations without a matching item are still excluded.
            sbSql.Append("LEFT JOIN dbo.IN_ITEM AS ITEM WITH (NOLOCK) ON ITEM.ID = PA.ITEM_ID ")
            sbSql.Append("INNER JOIN dbo.IN_CB_CODE AS CB with (NOLOCK) ON ITEM.FK_IN_CB_CODE_UNIT = CB.ID ")
            sbSql.Append("INNER JOIN dbo.IN_WAREHOUSE AS WAREHOUSE WITH (NOLOCK) ")
            sbSql.Append("ON WAREHOUSE.ID = ITEM.WH_ID ")
            ' The company is matched through the item's own warehouse (ITEM.WH_ID), not through
            ' where the allocation is stored.
            sbSql.Append("WHERE WAREHOUSE.COMPANY_ID = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                sbSql.Append(" AND " & strwhereclause)
            End If
            sbSql.Append(" GROUP BY WAREHOUSE.WH_ID, ITEM.CODE, ITEM.DESCRIPTION, ITEM.EXTENDED_DESCRIPTION, CB.CODE ")
            ' With bSorting off, groups are ordered by the smallest PA.ID they contain.
            If bSorting Then
                sbSql.Append("ORDER BY ITEM.CODE ASC")
            Else
                sbSql.Append("ORDER BY MIN(PA.ID) ASC")
            End If

            dbconn.OpenDB()

            'Create command object
            Adapter.SelectCommand = New SqlCommand()

            'Execute
            Adapter.SelectCommand.Connection = dbconn.DBConnection
            Adapter.SelectCommand.CommandText = sbSql.ToString
            Adapter.SelectCommand.CommandTimeout = myBase.SQLAdapterTimeOut


            Adapter.Fill(ds, "IN_PURCHASE_ALLOCATION")

            Adapter.Dispose()
            dbconn.CloseDB()
            'clean up
            sbSql = Nothing

        Catch ex As Exception
            myBase.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Adapter.Dispose()
            dbconn.CloseDB()
            sbSql = Nothing

        End Try
        Return ds
    End Function
    ''' <summary>
    ''' This funciton retrieves all the goods movement transactions that affect the current balance inventory. NOTE: For function GetInventoryByLocation, the parameter bFilterbyStorageTable has to be TRUE
    ''' </summary>
    ''' <param name="dbconn">Database Connection String</param>
    ''' <param name="company_id">Company ID</param>
    ''' <param name="ds">Typed DataSet</param>
    ''' <param name="strwhereclause">Additional Filter String</param>
    ''' <param name="bFilterbyStorageTable">True/False - Apply filter by storage table/False</param>
    ''' <param name="bSorting">True/False - Apply sorting by code/by txn date</param>
    ''' <returns>A typed Dataset</returns>
    Public Function GetInventoryGoodsMovementTxnDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "",
                                                        Optional ByVal bFilterbyStorageTable As Boolean = False, Optional ByVal bSorting As Boolean = True) As DataSet
        ' Starts from IN_GRN_ITEM_DETAIL lines and attaches allocations, goods movements, movement
        ' type codes, and serial and lot links. It then groups by incoming warehouse, movement
        ' type, item, unit, purchase date and unit price, summing the remaining balance and its
        ' value.
        Try
            Adapter = New SqlDataAdapter
            sbSql = New StringBuilder
            sbSql.Append("SELECT DISTINCT WID.INCOMING_WH_ID AS ''WarehouseKey'', ")
            sbSql.Append("CB_TYPE.CODE AS ''TRANSACTION_TYPE'', ")
            sbSql.Append("ITEM.CODE AS ''ITEM_CODE'', ")
            sbSql.Append("ITEM.DESCRIPTION AS ''ITEM_DESCRIPTION'', ")
            sbSql.Append("ITEM.EXTENDED_DESCRIPTION AS ''ITEM_EXTENDED_DESCRIPTION'', ")
            sbSql.Append("CB_UOM.CODE AS ''UOM'', ")
            sbSql.Append("PA.DATE AS ''PURCHASE_TXN_DATE'', ")
            sbSql.Append("SUM(PA.BALANCE) AS ''QTY_REMAIN'', ")
            sbSql.Append("PA.UNIT_PRICE AS ''UNIT_COST'', ")
            sbSql.Append("SUM(PA.BALANCE * PA.UNIT_PRICE) AS ''TOTAL_COST'' ")
            sbSql.Append("FROM dbo.IN_GRN_ITEM_DETAIL AS GRN_ITEM WITH (NOLOCK) ")
            sbSql.Append("LEFT JOIN dbo.IN_PURCHASE_ALLOCATION AS PA WITH (NOLOCK) ON PA.GRN_ITEM_ID = GRN_ITEM.ID ")
            sbSql.Append("LEFT JOIN dbo.IN_GOODS_MOVEMENT_ITEM AS GM_ITEM WITH (NOLOCK) ON GM_ITEM.GRN_ITEM_ID = GRN_ITEM.ID ")
            sbSql.Append("LEFT JOIN dbo.IN_GOODS_MOVEMENT AS GM WITH (NOLOCK) ON GM.ID = GM_ITEM.GOODS_MOVEMENT_ID ")
            sbSql.Append("LEFT JOIN dbo.IN_CB_CODE AS CB_TYPE with (NOLOCK) ON CB_TYPE.ID = GM.FK_IN_CB_TYPE_ID ")
            sbSql.Append("LEFT JOIN dbo.IN_IDENT_DIST AS GM_ID WITH (NOLOCK) ON GM_ID.GOODS_MOVEMENT_ITEM_ID = GM_ITEM.ID ")
            sbSql.Append("LEFT JOIN dbo.IN_GRN_ITEM_SERIAL AS GRN_SERIAL with (NOLOCK) ON GRN_SERIAL.ID = GM_ID.GRN_ITEM_SERIAL_ID ")
            sbSql.Append("LEFT JOIN dbo.IN_GRN_ITEM_LOT AS GRN_LOT WITH (NOLOCK) ON GRN_LOT.ID = GM_ID.GRN_ITEM_LOT_ID ")
            sbSql.Append("INNER JOIN dbo.IN_ITEM AS ITEM WITH (NOLOCK) ON ITEM.ID = GRN_ITEM.ITEM_ID ")
            sbSql.Append("INNER JOIN dbo.IN_CB_CODE AS CB_UOM WITH (NOLOCK) ON CB_UOM.ID = ITEM.FK_IN_CB_CODE_UNIT ")
            sbSql.Append("LEFT JOIN dbo.IN_ITEM_DEFAULT_WAREHOUSE AS WID WITH (NOLOCK) ON WID.ITEM_ID = GRN_ITEM.ITEM_ID ")
            ' With bFilterbyStorageTable set, the WHERE clause begins here with STORAGE_TABLE = 1,
            ' and a positive-balance condition is added after the warehouse test.
            If bFilterbyStorageTable Then
                sbSql.Append("WHERE PA.STORAGE_TABLE = 1 ")
            End If
            ' company_id is compared with the default warehouse's OUTGOING_WH_ID, while the
            ' WarehouseKey output comes from INCOMING_WH_ID.
            sbSql.Append("AND WID.OUTGOING_WH_ID = " & company_id)
            If bFilterbyStorageTable Then
                sbSql.Append(" AND PA.BALANCE > 0 ")   ''For Inventory ageing by Location
            End If
            If strwhereclause.ToString <> String.Empty Then
                sbSql.Append(" AND " & strwhereclause)
            End If
            ' Allocations of one item that share a date and unit price become one row. If the
            ' joins give one row per allocation, balances of 4 and 6 at 1.50 become QTY_REMAIN 10
            ' and TOTAL_COST 15.00.
            sbSql.Append(" GROUP BY WID.INCOMING_WH_ID, CB_TYPE.CODE, ITEM.CODE, ITEM.DESCRIPTION, ITEM.EXTENDED_DESCRIPTION, CB_UOM.CODE, PA.DATE, PA.UNIT_PRICE ")
            ' bSorting picks item-code order; otherwise the newest purchase dates come first.
            If bSorting Then
                sbSql.Append("ORDER BY ITEM.CODE ")
            Else
                sbSql.Append("ORDER BY PA.DATE DESC")  ''Arranged by purchase txn date DESC
            End If

            'opent connection
            dbconn.OpenDB()

            'create command object
            Adapter.SelectCommand = New SqlCommand()

            Adapter.SelectCommand.Connection = dbconn.DBConnection
            ' Fill writes into table IN_GOODS_MOVEMENT of ds.
            Adapter.SelectCommand.CommandText = sbSql.ToString
            Adapter.SelectCommand.CommandTimeout = myBase.SQLAdapterTimeOut

            'execute
            Adapter.Fill(ds, "IN_GOODS_MOVEMENT")

            Adapter.Dispose()
            dbconn.CloseDB()

            'clean up
            sbSql = Nothing
        Catch ex As Exception
            myBase.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            Adapter.Dispose()
            sbSql = Nothing
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' This function retrieves the inventory details in each warehouse location.
    ''' </summary>
    ''' <param name="dbconn">Database Connection String</param>
    ''' <param name="company_id">Company ID</param>
    ''' <param name="ds">Typed DataSet</param>
    ''' <param name="strwhereclause">Additional Filter String</param>
    ''' <param name="intRowLimit">Number of records to be retrieved</param>
    ''' <returns>A typed Dataset</returns>
    Public Function GetInventoryDetailsByLocation(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "",
                                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        ' Lists each allocation that still has a positive balance, has STORAGE_TABLE = 1 and is
        ' assigned to a location with a key above 0. It returns one row per allocation, with its
        ' shelf location and value.
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "TOP " & intRowLimit
        End If
        Try
            Adapter = New SqlDataAdapter
            sbSql = New StringBuilder
            sbSql.Append("SELECT " & strRowLimit & "WH.WH_ID AS ''WarehouseKey'', ")
            sbSql.Append("LOC.CODE AS ''SHELF_LOCATION_CODE'', ")
            sbSql.Append("LOC.DESCRIPTION AS ''SHELF_LOCATION_DESC'', ")
            sbSql.Append("ITEM.CODE AS ''ITEM_CODE'', ")
            sbSql.Append("ITEM.DESCRIPTION AS ''ITEM_DESCRIPTION'', ")
            sbSql.Append("ITEM.EXTENDED_DESCRIPTION AS ''ITEM_EXTENDED_DESCRIPTION'', ")
            sbSql.Append("PA.BALANCE AS ''BALANCE_QTY'', ")
            sbSql.Append("CB_UOM.CODE AS ''UOM'', ")
            sbSql.Append("PA.UNIT_PRICE AS ''PRICE'', ")
            sbSql.Append("PA.BALANCE * PA.UNIT_PRICE AS ''TOTAL_COST'' ")
            sbSql.Append("FROM dbo.IN_PURCHASE_ALLOCATION AS PA WITH (NOLOCK) ")
            sbSql.Append("INNER JOIN dbo.IN_ITEM AS ITEM WITH (NOLOCK) ON ITEM.ID = PA.ITEM_ID ")
            sbSql.Append("INNER JOIN dbo.IN_LOCATION AS LOC WITH (NOLOCK) ON LOC.ID = PA.FK_LOCATION ")
            sbSql.Append("INNER JOIN dbo.IN_CB_CODE AS CB_UOM WITH (NOLOCK) ON CB_UOM.ID = ITEM.FK_IN_CB_CODE_UNIT ")
            sbSql.Append("LEFT JOIN dbo.IN_ITEM_DEFAULT_WAREHOUSE AS WID WITH (NOLOCK) ON WID.ITEM_ID = PA.ITEM_ID ")
            ' The warehouse and company come from the location's FK_WH_ID, so the company filter
            ' follows where the stock is shelved rather than the item's default warehouse.
            sbSql.Append("INNER JOIN dbo.IN_WAREHOUSE AS WH WITH (NOLOCK) ON WH.ID = LOC.FK_WH_ID ")
            sbSql.Append("WHERE  PA.BALANCE > 0 AND PA.STORAGE_TABLE = 1 AND PA.FK_LOCATION > 0 AND WH.COMPANY_ID = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                sbSql.Append(" AND " & strwhereclause)
            End If
            ' Rows sort by warehouse and then by shelf location code; rows within one location
            ' have no defined order.
            sbSql.Append(" ORDER BY WH.WH_ID, LOC.CODE ASC ")

            'opent connection
            dbconn.OpenDB()

            'create command object
            Adapter.SelectCommand = New SqlCommand()

            Adapter.SelectCommand.Connection = dbconn.DBConnection
            ' The rows go into table IN_PURCHASE_ALLOCATION, the same table name
            ' GetInventoryDetailsByItem fills with different columns. Filling both into one
            ' DataSet puts both column sets in that table.
            Adapter.SelectCommand.CommandText = sbSql.ToString
            Adapter.SelectCommand.CommandTimeout = myBase.SQLAdapterTimeOut

            'execute
            Adapter.Fill(ds, "IN_PURCHASE_ALLOCATION")

            Adapter.Dispose()
            dbconn.CloseDB()

            'clean up
            sbSql = Nothing
        Catch ex As Exception
            myBase.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Adapter.Dispose()
            dbconn.CloseDB()
            sbSql = Nothing
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' This function retrieves the occupied location information.
    ''' </summary>
    ''' <param name="dbconn">Database Connection String</param>
    ''' <param name="ds">Typed DataSet</param>
    ''' <returns>A typed Dataset</returns>
    Public Function GetOccupiedLocationInfo(ByRef dbconn As DBsetting, ByVal ds As DataSet) As DataSet
        ' Totals stock value per location across every company, because no company filter is
        ' applied. For example, a location holding 5 at 2.00 and 3 at 4.00 gets 22.00.
        Try
            Adapter = New SqlDataAdapter
            sbSql = New StringBuilder
            sbSql.Append("SELECT   dbo.IN_PURCHASE_ALLOCATION.FK_LOCATION AS ''FK_LOCATION'', ")
            sbSql.Append("SUM(dbo.IN_PURCHASE_ALLOCATION.BALANCE * dbo.IN_PURCHASE_ALLOCATION.UNIT_PRICE) AS ''TOTAL_COST_BALANCE'' ")
            sbSql.Append("FROM dbo.IN_PURCHASE_ALLOCATION ")
            sbSql.Append("GROUP BY dbo.IN_PURCHASE_ALLOCATION.FK_LOCATION ")
            ' HAVING drops the group for location key 0, and also drops a NULL FK_LOCATION group
            ' because NULL <> 0 is not true. This query has no NOLOCK hints, so it reads with the
            ' session's normal locking.
            sbSql.Append("HAVING (dbo.IN_PURCHASE_ALLOCATION.FK_LOCATION <> 0) ")

            'opent connection
            dbconn.OpenDB()

            'create command object
            Adapter.SelectCommand = New SqlCommand()

            Adapter.SelectCommand.Connection = dbconn.DBConnection
            Adapter.SelectCommand.CommandText = sbSql.ToString
            Adapter.SelectCommand.CommandTimeout = myBase.SQLAdapterTimeOut

            'execute
            Adapter.Fill(ds, "OCCUPIED_LOCATION")

            Adapter.Dispose()
            dbconn.CloseDB()

            'clean up
            sbSql = Nothing
        Catch ex As Exception
            myBase.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Adapter.Dispose()
            dbconn.CloseDB()
            sbSql = Nothing
        End Try

        Return ds
    End Function



#End Region


End Class

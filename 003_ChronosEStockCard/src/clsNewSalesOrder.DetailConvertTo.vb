' Builds the detail rows that a sales order carries into later documents: an invoice, a delivery
' order, a shipping list, a pack list or a pick list. The invoice and delivery-order paths first
' read the open sales order, then ask clsNewSalesPicking for its picking lines and copy them into
' an empty table laid out by the target document's detail scheme. The other three paths each run
' one SQL query and return it as table "QueryTemp". All of them share the DB field, opening it
' just before a query and closing it afterwards, and each returns a DataSet even on failure,
' because exceptions are caught and discarded.
Imports System.Text
Imports System.Data.SqlClient
Imports Chronos.EStockCard.clsReferences

Partial Public Class clsNewSalesOrder

    ''' <summary>
    ''' Connection wrapper used by every method here; the "Db" used below is this same field, since
    ''' Visual Basic names ignore case. It is also handed to clsNewSalesPicking so the picking
    ''' queries run through it.
    ''' </summary>
    Private DB As DBsetting

#Region "Function for Convert To other Transaction"
    ''' <summary>
    ''' Returns invoice detail rows for a sales order. Only strType "SO" does any work; any other
    ''' type returns the empty DataSet created at the start.
    ''' </summary>
    Public Function GetTransactionDetailConvertToInvoice(ByVal TxnCriteria As clsNewSalesOrder.GetTxnCriteria) As DataSet
        Dim daTxn As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing

        Dim sbSql As StringBuilder = Nothing

        ' Any exception is swallowed, so the caller gets whatever dsResult held when it failed,
        ' usually an empty DataSet, and never an error.
        Try
            daTxn = New SqlDataAdapter
            dsResult = New DataSet
            sbSql = New StringBuilder
            Dim strWhere As String = String.Empty

            Select Case TxnCriteria.strType
                Case "SO"
                    Dim strSOnoCombination As String = "SO"
                    Dim intTxnID As Integer = -1

                    ''Get Data from Sales Order
                    Dim sqlCmdSO As New SqlCommand
                    ' Orders with STATUS 2 are excluded, so the picking path below runs only when
                    ' the order exists in another status.
                    Db.OpenDB()
                    Dim dsGetOpenOrder As New DataSet
                    sqlCmdSO.Connection = Db.DBConnection
                    sqlCmdSO.CommandText = "SELECT * FROM SalesOrder WHERE SONO = @SONo AND STATUS <> 2"
                    ' A Nothing SO number is sent as an empty string, so the query then matches
                    ' only orders stored with an empty SONO.
                    sqlCmdSO.Parameters.AddWithValue("@SONo", If(TxnCriteria.strSoNoNo, String.Empty))
                    daTxn.SelectCommand = sqlCmdSO
                    daTxn.Fill(dsGetOpenOrder, "SalesOrder")
                    Db.CloseDB()

                    If dsGetOpenOrder Is Nothing Then
                        Return New DataSet
                    End If

                    ' The Fill above always creates the "SalesOrder" table, even with no rows, so
                    ' these guards fall through for a missing order and the Else branch handles
                    ' it.
                    If Not dsGetOpenOrder.Tables.Contains("SalesOrder") Then
                        Return New DataSet
                    End If

                    ' objds starts with the empty invoice-detail layout, so imported picking rows
                    ' keep only the columns that layout defines.
                    Dim objds As New DataSet
                    clsNewSalesInvoice.FillSalesInvoiceDetailScheme(objds)

                    'Get Data from Sales Picking
                    If dsGetOpenOrder.Tables("SalesOrder").Rows.Count > 0 Then
                        ' The picking lookup is keyed by the SO number alone, with no picking
                        ' number and revision -1, so every picking for this order is considered.
                        Dim NewSalesPickingTxn As New clsNewSalesPicking.GetTxnCriteria
                        NewSalesPickingTxn.strType = "SO"
                        NewSalesPickingTxn.strPickingNo = String.Empty
                        NewSalesPickingTxn.intRevTxnNo = -1
                        NewSalesPickingTxn.strSONO = TxnCriteria.strSoNoNo

                        ' The order query closed the connection before this call, and the picking
                        ' object then works through the same DBsetting instance.
                        Dim objNewSalesPicking As New clsNewSalesPicking(Db)
                        Dim dsGetOpenPicking As DataSet = objNewSalesPicking.GetTransactionDetailConvertToInvoice(NewSalesPickingTxn)
                        ' Nothing is imported when the picking call gives Nothing, no tables, or
                        ' an empty first table; the result is then the empty invoice layout.
                        If Not dsGetOpenPicking Is Nothing AndAlso dsGetOpenPicking.Tables.Count > 0 AndAlso dsGetOpenPicking.Tables(0).Rows.Count > 0 Then
                            For Each dr As DataRow In dsGetOpenPicking.Tables(0).Rows
                                ' Reading a deleted row's values raises an exception, so deleted
                                ' rows are skipped before ImportRow copies each row's values and
                                ' state.
                                If dr.RowState <> DataRowState.Deleted Then
                                    objds.Tables(0).ImportRow(dr)
                                End If
                            Next
                        End If

                        ' The renamed table is what callers look up, and it matches the name the
                        ' Else branch uses for its Fill.
                        If objds.Tables.Count > 0 Then
                            objds.Tables(0).TableName = "SalesInvoiceDetail"
                        End If
                        ' Copy returns a detached clone, so later changes to objds cannot reach
                        ' the caller.
                        dsResult = objds.Copy
                    Else
                        ' The #-prefixed table belongs to this connection's session and is dropped
                        ' once the connection closes; it holds the latest DO revision per picking
                        ' and item.
                        sbSql.Append("CREATE TABLE #TblPrevPickingnDO (txnId char(15), doRevision Integer, txnDetailID Integer);")
                        ' PL-DO links are grouped by source picking number and item key, and MAX
                        ' keeps only the newest revision of each pair.
                        sbSql.Append("INSERT INTO #TblPrevPickingnDO    SELECT DL.LinkSrcTxnNo, MAX(DL.LinkSrcTxnRevNo) as doRevision, DL.LinkSrcTxnItemKey")
                        sbSql.Append("    FROM DocTxnLink DL        Where DL.LinkType = 'PL-DO' and DL.LinkTgtTxn = 'DO' and ")
                        ' The nested filters match links by a text key built as type, number, "-",
                        ' revision; for example "SO" with number 15 and revision 2 gives "SO15-2".
                        sbSql.Append("        DL.LinkSrcTxn + Cast(DL.LinkSrcTxnNo as Varchar) + '-' + cast(DL.LinkSrcTxnRevNo as Varchar) IN     ( ")
                        sbSql.Append("        SELECT DL.LinkTgtTxn + Cast(DL.LinkTgtTxnNo as Varchar) + '-' + cast(DL.LinkTgtTxnRevNo as Varchar) ")
                        sbSql.Append("            FROM DocTxnLink DL            Where DL.LinkType = 'SO-PL' and")
                        sbSql.Append("            DL.LinkTgtTxn + Cast(DL.LinkTgtTxnNo as Varchar) + '-' + cast(DL.LinkTgtTxnRevNo as Varchar) IN (")
                        sbSql.Append("            SELECT DL.LinkSrcTxn + Cast(DL.LinkSrcTxnNo as Varchar) + '-' + cast(DL.LinkSrcTxnRevNo as Varchar) FROM DocTxnLink DL")
                        sbSql.Append("            Where DL.LinkType = 'SO-PL' and DL.LinkTgtTxn='PL' and DL.LinkSrcTxn = 'SO' and DL.LinkSrcTxnNo = " & TxnCriteria.intRevTxnNo & "            )    )    GROUP BY DL.LinkSrcTxnNo, DL.LinkSrcTxnItemKey")
                        ' In this branch the SO number from the criteria is not used; intRevTxnNo
                        ' is inserted straight into the innermost filter as LinkSrcTxnNo.
                        Db.OpenDB()
                        daTxn.SelectCommand = New SqlCommand
                        daTxn.SelectCommand.Connection = Db.DBConnection
                        daTxn.SelectCommand.CommandText = sbSql.ToString

                        ' The table is named "SalesInvoiceDetail" so callers read this branch's
                        ' output under the same name as the picking branch.
                        daTxn.Fill(dsResult, "SalesInvoiceDetail")
                        daTxn.Dispose()
                        Db.CloseDB()
                        sbSql = Nothing
                    End If

                Case Else

            End Select

        Catch ex As Exception
            ' daTxn was created on the first line of the Try, so it exists here unless that
            ' constructor itself failed.
            daTxn.Dispose()
            sbSql = Nothing
        Finally
            ' The connection is closed on every exit path, including the early Return New DataSet
            ' statements inside the Try.
            Db.CloseDB()
        End Try
        ' The result is a copied invoice layout, the temp-table query's output, or an empty
        ' DataSet.
        Return dsResult
    End Function

    ''' <summary>
    ''' Returns delivery-order detail rows for a sales order by merging the picking lines of each
    ''' open order row. Only strType "SO" does work, and exceptions yield whatever dsResult holds at
    ''' that point.
    ''' </summary>
    Public Function GetTransactionDetailConvertToDeliveryOrder(ByVal TxnCriteria As clsNewSalesOrder.GetTxnCriteria) As DataSet
        Dim daTxn As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing

        Dim sbSql As StringBuilder = Nothing
        Try
            daTxn = New SqlDataAdapter
            dsResult = New DataSet
            sbSql = New StringBuilder
            Dim strWhere As String = String.Empty

            Select Case TxnCriteria.strType
                Case "SO"
                    Dim strSOnoCombination As String = "SO"
                    Dim intTxnID As Integer = -1

                    ''Get Data from Sales Order
                    Dim sqlCmdSO As New SqlCommand
                    Db.OpenDB()
                    Dim dsGetOpenOrder As New DataSet
                    sqlCmdSO.Connection = Db.DBConnection
                    sqlCmdSO.CommandText = "SELECT * FROM SalesOrder WHERE SONO = @SONo AND STATUS <> 2"
                    sqlCmdSO.Parameters.AddWithValue("@SONo", If(TxnCriteria.strSoNoNo, String.Empty))
                    daTxn.SelectCommand = sqlCmdSO
                    daTxn.Fill(dsGetOpenOrder, "SalesOrder")
                    Db.CloseDB()

                    If dsGetOpenOrder Is Nothing Then
                        Return New DataSet
                    End If

                    If Not dsGetOpenOrder.Tables.Contains("SalesOrder") Then
                        Return New DataSet
                    End If

                    Dim objds As New DataSet
                    ' The empty table gets the delivery-order detail layout, and every merge below
                    ' reads or changes objds.Tables(0).
                    clsNewSalesDeliveryOrder.FillSalesDeliveryOrderDetailScheme(objds)

                    'Get Data from Sales Picking
                    If dsGetOpenOrder.Tables("SalesOrder").Rows.Count > 0 Then
                        ' Each open order row sends its own picking request, so the same item can
                        ' arrive from several pickings and is merged as described below.
                        For Each dr As DataRow In dsGetOpenOrder.Tables("SalesOrder").Rows
                            If dr.RowState <> DataRowState.Deleted Then
                                Dim NewSalesPickingTxn As New clsNewSalesPicking.GetTxnCriteria
                                NewSalesPickingTxn.strType = "SO"
                                ' POrderNo is trimmed and used as the picking number for this
                                ' request.
                                NewSalesPickingTxn.strPickingNo = dr.Item("POrderNo").ToString.Trim
                                ' Integer.Parse throws on a blank or non-numeric POrderRev; the
                                ' Catch then returns the empty dsResult, and any rows merged so
                                ' far are lost.
                                NewSalesPickingTxn.intRevTxnNo = Integer.Parse(dr.Item("POrderRev").ToString)
                                NewSalesPickingTxn.strSONO = TxnCriteria.strSoNoNo

                                ' A new picking object is created for each order row, and each one
                                ' shares the same DBsetting.
                                Dim objNewSalesPicking As New clsNewSalesPicking(Db)
                                Dim dsGetOpenPicking As DataSet = objNewSalesPicking.GetTransactionDetailConvertToDeliveryOrder(NewSalesPickingTxn)
                                If Not dsGetOpenPicking Is Nothing AndAlso dsGetOpenPicking.Tables.Count > 0 AndAlso dsGetOpenPicking.Tables(0).Rows.Count > 0 Then
                                    For Each drTxn As DataRow In dsGetOpenPicking.Tables(0).Rows
                                        If drTxn.RowState <> DataRowState.Deleted Then
                                            ' Picked lines without a lot number are merged by ItemKey: when the order
                                            ' table already holds the item, its quantity is added
                                            ' to every live row with that key, so pickings of 5
                                            ' and 3 for one item give a single row of 8.
                                            Dim drFound As DataRow() = objds.Tables(0).Select("ItemKey = " & Stock.GetItemKey(drTxn.Item("ItemCode").ToString) & "")
                                            ' Merging happens only for lines without a lot number,
                                            ' so a lot-tracked line always becomes a row of its
                                            ' own.
                                            If drFound.Length > 0 AndAlso GetString(drTxn.Item("LotNo").ToString).Trim = String.Empty Then
                                                For Each drFoundDO As DataRow In drFound
                                                    If drFoundDO.RowState <> DataRowState.Deleted Then
                                                        drFoundDO.Item("Qty") = GetDouble(drFoundDO.Item("Qty")) + GetDouble(drTxn.Item("Qty"))
                                                    End If
                                                Next
                                            Else
                                                ' This branch is reached when no row with the item
                                                ' key exists yet, or when the line carries a lot
                                                ' number.
                                                drFound = Nothing
                                                ' A lot-free line is imported only when no row with
                                                ' the same ItemKey, Price and UOM is already
                                                ' present; the filter is built from the values'
                                                ' text.
                                                If GetString(drTxn.Item("LotNo").ToString).Trim = String.Empty Then
                                                    drFound = objds.Tables(0).Select("ItemKey = " & Stock.GetItemKey(drTxn.Item("ItemCode").ToString) & " AND " & _
                                                                                     "Price = " & drTxn.Item("Price").ToString & " AND " & _
                                                                                     "UOM = '" & Stock.GetItemKey(drTxn.Item("UOM").ToString) & "'")
                                                    If drFound.Length = 0 Then
                                                        objds.Tables(0).ImportRow(drTxn)
                                                    End If
                                                Else
                                                    ' Lot-numbered lines are imported one per picking
                                                    ' line, so the same item in two lots gives two rows.
                                                    objds.Tables(0).ImportRow(drTxn)
                                                End If
                                            End If


                                        End If
                                    Next
                                End If
                            End If
                        Next
                        ' The renamed table is what callers read, and it matches the name the Else
                        ' branch fills.
                        If objds.Tables.Count > 0 Then
                            objds.Tables(0).TableName = "SalesDeliveryOrderDetail"
                        End If
                        ' A copy is returned, so the working set objds is not shared with the
                        ' caller.
                        dsResult = objds.Copy
                    Else
                        ' This builds the same temp-table script as the invoice path, keyed by
                        ' intRevTxnNo instead of the SO number.
                        sbSql.Append("CREATE TABLE #TblPrevPickingnDO (txnId char(15), doRevision Integer, txnDetailID Integer);")
                        sbSql.Append("INSERT INTO #TblPrevPickingnDO    SELECT DL.LinkSrcTxnNo, MAX(DL.LinkSrcTxnRevNo) as doRevision, DL.LinkSrcTxnItemKey")
                        sbSql.Append("    FROM DocTxnLink DL        Where DL.LinkType = 'PL-DO' and DL.LinkTgtTxn = 'DO' and ")
                        sbSql.Append("        DL.LinkSrcTxn + Cast(DL.LinkSrcTxnNo as Varchar) + '-' + cast(DL.LinkSrcTxnRevNo as Varchar) IN     (         SELECT DL.LinkTgtTxn + Cast(DL.LinkTgtTxnNo as Varchar) + '-' + cast(DL.LinkTgtTxnRevNo as Varchar) ")
                        sbSql.Append("            FROM DocTxnLink DL            Where DL.LinkType = 'SO-PL' and            DL.LinkTgtTxn + Cast(DL.LinkTgtTxnNo as Varchar) + '-' + cast(DL.LinkTgtTxnRevNo as Varchar) IN (")
                        sbSql.Append("            SELECT DL.LinkSrcTxn + Cast(DL.LinkSrcTxnNo as Varchar) + '-' + cast(DL.LinkSrcTxnRevNo as Varchar) FROM DocTxnLink DL")
                        sbSql.Append("            Where DL.LinkType = 'SO-PL' and DL.LinkTgtTxn='PL' and DL.LinkSrcTxn = 'SO' and DL.LinkSrcTxnNo = " & TxnCriteria.intRevTxnNo & "            )    )    GROUP BY DL.LinkSrcTxnNo, DL.LinkSrcTxnItemKey")

                        Db.OpenDB()
                        daTxn.SelectCommand = New SqlCommand
                        daTxn.SelectCommand.Connection = Db.DBConnection
                        daTxn.SelectCommand.CommandText = sbSql.ToString

                        ' dsResult is replaced by a fresh DataSet so the Fill writes into an empty
                        ' set.
                        dsResult = Nothing
                        dsResult = New DataSet
                        daTxn.Fill(dsResult, "SalesDeliveryOrderDetail")
                        daTxn.Dispose()
                        Db.CloseDB()
                        sbSql = Nothing
                    End If
                Case Else

            End Select

        Catch ex As Exception
            daTxn.Dispose()
            sbSql = Nothing
        Finally
            Db.CloseDB()
        End Try
        Return dsResult
    End Function

    ''' <summary>
    ''' Returns picking quantities beside the quantities already shipped, for a single picking
    ''' document. Only strType "PL" builds a query.
    ''' </summary>
    Public Function GetTransactionDetailConvertToShippingList(ByVal TxnCriteria As clsNewSalesOrder.GetTxnCriteria) As DataSet
        Dim daTxn As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing

        Dim sbSql As StringBuilder = Nothing
        Dim strWhere As String
        Try
            daTxn = New SqlDataAdapter
            dsResult = New DataSet
            sbSql = New StringBuilder
            strWhere = String.Empty
            Select Case TxnCriteria.strType
                Case "PL"
                    ' Picking lines are summed per SeqNo, DocKey and item, and also split by UOM,
                    ' price, discount and tax, so lines that differ in those values stay as
                    ' separate rows.
                    sbSql.Append("Select * From(  SELECT SUM(PickingDt.Qty) AS Qty, PickingDt.DocKey, PickingDt.SeqNo,      PickingDt.ItemKey, PickingDt.ItemCode      FROM SalesPickingDetail PickingDT ")
                    sbSql.Append("      group by PickingDT.SeqNo, PickingDt.DocKey,       PickingDt.ItemKey, PickingDt.ItemCode, PickingDt.UOM, PickingDt.Price, PickingDt.Disc,      PickingDt.TaxCode, PickingDt.TaxPerc,PickingDt.TaxAmt")
                    ' Shipping quantities are summed per DocKey and item and joined back to the
                    ' picking lines. When nothing has shipped, the left join leaves QtyConvertedPL
                    ' as NULL.
                    sbSql.Append(") as Picklist left Join      ( SELECT SUM(Qty) AS QtyConvertedPL, DocKey,ItemKey       FROM SalesShippingDetail ")
                    ' UPPER makes the status test case-insensitive. For example, shipped rows of 4
                    ' and 3 plus a "void" row of 2 give a QtyConvertedPL of 7.
                    sbSql.Append("      WHERE (UPPER(JobStatus) <> 'CANCELED') AND (UPPER(JobStatus) <> 'VOID')        GROUP BY DocKey,ItemKey")
                    sbSql.Append("    ) as Shippinglist      on picklist.Dockey = Shippinglist.dockey and picklist.itemkey = shippinglist.itemkey")
                    ' The filter applies to the picking side, so intRevTxnNo must be a picking
                    ' DocKey.
                    sbSql.Append("      WHERE (Picklist.DocKey =" & TxnCriteria.intRevTxnNo & ")")

                Case Else

            End Select

            ' With any strType other than "PL", the command text is empty, so Fill raises an
            ' exception, the Catch absorbs it, and the caller gets an empty DataSet.
            Db.OpenDB()
            daTxn.SelectCommand = New SqlCommand
            daTxn.SelectCommand.Connection = Db.DBConnection
            daTxn.SelectCommand.CommandText = sbSql.ToString
            ' The result table is always named "QueryTemp", whichever case built the query.
            daTxn.Fill(dsResult, "QueryTemp")
            daTxn.Dispose()
            Db.CloseDB()
            sbSql = Nothing
        Catch ex As Exception
            ' This Catch does its own close because the method has no Finally block.
            daTxn.Dispose()
            Db.CloseDB()
            sbSql = Nothing
        End Try
        Return dsResult
    End Function

    ''' <summary>
    ''' Returns the picking detail lines of one picking document that belongs to a given sales
    ''' order, with the quantity already shipped for each item. Only strType "SO" builds a query.
    ''' </summary>
    Public Function GetTransactionDetailConvertToPackList(ByVal TxnCriteria As clsNewSalesOrder.GetTxnCriteria) As DataSet
        Dim daTxn As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing

        Dim sbSql As StringBuilder = Nothing
        Dim strWhere As String
        Try
            daTxn = New SqlDataAdapter
            dsResult = New DataSet
            sbSql = New StringBuilder
            strWhere = String.Empty

            Select Case TxnCriteria.strType
                Case "SO"
                    ' The inner join on PL.SONo = @SONo keeps only pickings whose header carries
                    ' the requested SO number.
                    sbSql.Append("SELECT PLD.*, Shipping.QtyShipped FROM    SalesPickingDetail PLD INNER JOIN SalesPicking PL ON PL.DocKey = PLD.DocKey AND PL.SONo = @SONo ")
                    ' Shipped quantity is summed per DocKey and ItemKey, leaving out canceled and
                    ' void shipping rows; it is NULL when nothing has shipped.
                    sbSql.Append("    LEFT JOIN (SELECT SUM(Qty) AS QtyShipped, DocKey,ItemKey ")
                    sbSql.Append("      FROM SalesShippingDetail ")
                    sbSql.Append("      WHERE (UPPER(JobStatus) <> 'CANCELED') AND (UPPER(JobStatus) <> 'VOID')  ")
                    sbSql.Append("      GROUP BY DocKey,ItemKey")
                    sbSql.Append("    ) as Shipping on PLD.Dockey = Shipping.DocKey and PLD.ItemKey = Shipping.ItemKey")
                    ' DocKey comes from intRevTxnNo, so the picking must match both this key and
                    ' the SO number.
                    sbSql.Append(" Where PLD.DocKey = " & TxnCriteria.intRevTxnNo & "")

                Case Else

            End Select

            Db.OpenDB()
            daTxn.SelectCommand = New SqlCommand
            daTxn.SelectCommand.Connection = Db.DBConnection
            daTxn.SelectCommand.CommandText = sbSql.ToString
            ' @SONo is added whatever the case, and a Nothing SO number becomes an empty string.
            daTxn.SelectCommand.Parameters.AddWithValue("@SONo", If(TxnCriteria.strSoNoNo, String.Empty))
            daTxn.Fill(dsResult, "QueryTemp")
            daTxn.Dispose()
            Db.CloseDB()
            sbSql = Nothing
        Catch ex As Exception
            daTxn.Dispose()
            Db.CloseDB()
            sbSql = Nothing
        End Try
        Return dsResult
    End Function

    ''' <summary>
    ''' Returns the sales-order lines that can still go onto a pick list, with their remaining
    ''' quantity. Only strType "SO" builds a query.
    ''' </summary>
    Public Function GetTransactionDetailConvertToPickList(ByVal TxnCriteria As clsNewSalesOrder.GetTxnCriteria) As DataSet
        Dim daTxn As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing

        Dim sbSql As StringBuilder = Nothing
        Dim strWhere As String
        Try
            daTxn = New SqlDataAdapter
            dsResult = New DataSet
            sbSql = New StringBuilder
            strWhere = String.Empty

            Select Case TxnCriteria.strType

                Case "SO"
                    ' The remaining quantity is the order quantity less everything already picked.
                    ' For example, an order line of 10 with 4 picked returns Qty 6 and
                    ' ListConvertedPL 4.
                    sbSql.Append("SELECT PTR.txnID, PTR.SerialNo, PTR.ItemKey, PTR.Qty - ISNULL(Shipped.ListConvertedPL, 0) AS Qty, ISNULL(Shipped.ListConvertedPL, 0) AS ListConvertedPL FROM " & _
                                 "(SELECT DISTINCT PODt.ItemCode FROM PurchaseOrderDetail PODt INNER JOIN PurchaseOrder PO ON PO.DocKey = PODt.DocKey WHERE PO.SONo = @SONo ")
                    ' Only items on purchase orders for this SO, with non-zero amount, quantity
                    ' and unit price, qualify. DISTINCT stops an order line from repeating when
                    ' several purchase-order lines share an item code.
                    sbSql.Append("            AND PODt.TxnBaseCurrAmt <> 0 AND PODt.Qty <> 0 AND PODt.Unitprice <> 0) POItem")
                    ' SerialNo is cast to Decimal so the ordering below is numeric, with "10"
                    ' after "9".
                    sbSql.Append("    INNER JOIN (SELECT SOD.LineItemTxnID AS txnID, Cast(SOD.SerialNo as Decimal) as SerialNo, SOD.ItemKey, SOD.ItemCode, SOD.Qty, SOD.DocKey")
                    sbSql.Append("            FROM SalesOrderDetail SOD) PTR ON PTR.ItemCode = POItem.ItemCode")
                    sbSql.Append("    LEFT JOIN (")
                    ' Picked quantity is summed per sales-order line (LineItemTxnID) and per
                    ' source order, reached through the SO-PL document links.
                    sbSql.Append("    SELECT PLD.LineItemTxnID AS txnSh, SUM(PLD.Qty) AS ListConvertedPL, PLD.ItemKey, DL.LinkSrcTxnNo")
                    sbSql.Append("              FROM SalesPickingDetail PLD")
                    sbSql.Append("              INNER JOIN (SELECT DISTINCT LinkTgtTxnNo, LinkSrcTxnNo FROM DocTxnLink")
                    sbSql.Append("                  WHERE LinkType = 'SO-PL' AND LinkSrcTxn = 'SO' AND LinkTgtTxn = 'PL') DL ON DL.LinkTgtTxnNo = PLD.DocKey")
                    sbSql.Append("                      GROUP BY PLD.ItemKey, PLD.LineItemTxnID, DL.LinkSrcTxnNo")
                    sbSql.Append("    ) Shipped")
                    ' A picking counts against an order line only when item key, line id and
                    ' source order number all match.
                    sbSql.Append("    on PTR.itemKey = Shipped.itemKey AND PTR.txnID = Shipped.txnSh AND PTR.DocKey = Shipped.LinkSrcTxnNo")
                    ' Lines that are fully picked are left out. A line of 10 with 10 picked gives
                    ' 0 and is dropped, and overpicked lines are dropped the same way.
                    sbSql.Append("    WHERE PTR.DocKey = " & TxnCriteria.intRevTxnNo & " AND PTR.Qty - ISNULL(Shipped.ListConvertedPL, 0) > 0")
                    sbSql.Append("    ORDER BY PTR.SerialNo")
                Case Else

            End Select

            Db.OpenDB()
            daTxn.SelectCommand = New SqlCommand
            daTxn.SelectCommand.Connection = Db.DBConnection
            daTxn.SelectCommand.CommandText = sbSql.ToString
            ' @SONo is always added, even when the command text is empty; a Nothing value becomes
            ' an empty string.
            daTxn.SelectCommand.Parameters.AddWithValue("@SONo", If(TxnCriteria.strSoNoNo, String.Empty))
            daTxn.Fill(dsResult, "QueryTemp")
            daTxn.Dispose()
            Db.CloseDB()
            sbSql = Nothing
        Catch ex As Exception
            daTxn.Dispose()
            Db.CloseDB()
            sbSql = Nothing
        End Try
        Return dsResult
    End Function

#End Region

End Class

' Loads transaction and sales data for stock reports into a DataSet supplied by the caller:
' supplier purchases per batch, customer deliveries per batch, total sales per customer, and
' per-line sales with cost. Each function assembles its SQL in the sb field, always restricted to
' one company and optionally narrowed by caller predicates and a TOP limit. It then opens the
' connection through dbconn, fills one named table and closes the connection. The delivery and
' detail queries UNION a second branch that adds customers with no matching deliveries, so those
' customers still appear. On failure gErrorFound is set, the message is shown in a dialog and the
' dataset is returned as it stands.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Text
Imports Chronos.EStockCard.Globals
Imports DevExpress.XtraPrinting
Imports System.Math


Partial Public Class clsReports


#Region " Item Group "

    ''' <summary>
    ''' Holds the builder for the current query. Each function assigns a new one and sets it to
    ''' Nothing afterwards, on success and on error.
    ''' </summary>
    Private sb As StringBuilder

    ''' <summary>
    ''' Fills "SupplierItemTxn" with one row per supplier invoice line joined to its stock batch,
    ''' item and supplier, giving purchase quantity, cost, price, currency and purchase tax. All
    ''' joins are inner, so a batch without an invoice line, invoice or supplier row is omitted.
    ''' </summary>
    Public Function GetSupplierItemTxn(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet


        '1) Changes effected in table/sp/function along side with date yyyyMMdd
        '2) Bug No./Project Request ID along side with date yyyyMMdd
        '3) Changes of procedures along side with date yyyyMMdd
        '4) Changes of functions along side with date yyyyMMdd

        Dim strRowLimitClause As String = ""
        ' -1 means no limit. A value of 25 gives "SELECT TOP 25 ...", with the builder supplying
        ' the spaces around the clause.
        If intRowLimit <> -1 Then strRowLimitClause = "TOP " & intRowLimit

        Try
            da = New SqlDataAdapter
            sb = New StringBuilder

            sb.Append("SELECT " & strRowLimitClause & " StkBatch.batch_no, StkBatch.purchase_date, Stockcard.item_code, Stockcard.item_desc, StkBatch.purchase_qty, StkBatch.purchase_unit, StkBatch.purchase_cost, ")
            sb.Append("StkBatch.purchase_price, StkBatch.currency_code, StkBatch.exchange_rate, StkBatch.pur_sales_tax_code, StkBatch.pur_sales_tax_amount, StkBatch.pur_sales_tax_unit, ")
            sb.Append("StkBatch.pur_sales_tax_rate, SuppInvoice.supp_inv_date, SuppInvoice.supp_inv_no, Suppliers.supplier_code, Suppliers.supplier_name, StkBatch.company_id ")
            sb.Append("FROM Stockcard INNER JOIN StkBatch ON Stockcard.item_id = StkBatch.item_id INNER JOIN SuppInvoiceDetails ON StkBatch.batch_no = SuppInvoiceDetails.batch_no INNER JOIN ")
            sb.Append("SuppInvoice ON SuppInvoiceDetails.supp_inv_id = SuppInvoice.supp_inv_id INNER JOIN Suppliers ON SuppInvoice.supplier_id = Suppliers.supplier_id ")
            ' strwhereclause is ANDed after the company test and may use any table in the FROM
            ' list.
            sb.Append("WHERE StkBatch.company_id = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                sb.Append(" AND " & strwhereclause)
            End If
            ' Ordering by supplier name, then invoice date, keeps each supplier's purchases
            ' together and in date order.
            sb.Append(" ORDER BY Suppliers.supplier_name, SuppInvoice.supp_inv_date")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand

            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' The timeout value is in seconds.
            da.SelectCommand.CommandTimeout = p_NoOfSecondsSqlCommandTimeout

            da.Fill(ds, "SupplierItemTxn")

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        Catch ex As Exception
            ' No exception escapes, so gErrorFound is the only failure signal left to the caller.
            gErrorFound = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "CustomerItemTxn" with delivered batch lines per customer. A second UNION branch adds
    ''' a row for each company customer that has no delivery line joined to a batch.
    ''' strmasterwhereclause filters only the first branch and strdetailswhereclause only the
    ''' second.
    ''' </summary>
    Public Function GetCustomerItemTxn(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", Optional ByVal strdetailswhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet


        '1) Changes effected in table/sp/function along side with date yyyyMMdd
        '2) Bug No./Project Request ID along side with date yyyyMMdd
        '3) Changes of procedures along side with date yyyyMMdd
        '4) Changes of functions along side with date yyyyMMdd

        Dim strRowLimitClause As String = ""
        If intRowLimit <> -1 Then strRowLimitClause = "TOP " & intRowLimit

        Try
            da = New SqlDataAdapter
            sb = New StringBuilder

            ' p_date is a correlated subquery that UNIONs three date sources for the batch and
            ' takes MAX. The sources are the batch's purchase date, the dates of supplier invoices
            ' holding the batch, and adjustment dates reached via StkTrans reason code, then
            ' posparamreason.ref_no, then adjustments.adj_no. For example, bought on day 3,
            ' invoiced on day 5 and adjusted on day 9 gives day 9; MAX ignores NULL dates.
            sb.Append("SELECT " & strRowLimitClause & " DelOrderDetails.batch_no, StkBatch.purchase_date, (SELECT MAX(p_date) ")
            sb.Append("FROM (SELECT StkBatch.purchase_date AS p_date WHERE (StkBatch.company_id = " & company_id & " AND DelOrderDetails.batch_no = DelOrderDetails.batch_no) ")
            sb.Append("UNION SELECT SuppInvoice.supp_inv_date AS p_date FROM StkBatch RIGHT JOIN SuppInvoiceDetails ON StkBatch.batch_no = SuppInvoiceDetails.batch_no LEFT JOIN SuppInvoice ")
            sb.Append("ON SuppInvoiceDetails.supp_inv_id = SuppInvoice.supp_inv_id WHERE (StkBatch.company_id = " & company_id & " AND StkBatch.batch_no = DelOrderDetails.batch_no) ")
            sb.Append("UNION SELECT adjustments.adj_date AS p_date FROM StkBatch RIGHT JOIN StkTrans ON StkBatch.batch_no = StkTrans.batch_no LEFT JOIN posparamreason ON StkTrans.txn_reason_code = ")
            sb.Append("posparamreason.reason_code LEFT JOIN adjustments ON posparamreason.ref_no = adjustments.adj_no WHERE (StkBatch.company_id = " & company_id & ") AND (StkBatch.batch_no = DelOrderDetails.batch_no)) AS derivedtbl_1) ")
            sb.Append("AS p_date, Stockcard.item_code, Stockcard.item_desc, StkBatch.sys_create_date, DelOrder.del_order_no, Customers.customer_code, Customers.customer_name, ")
            sb.Append("DelOrderDetails.del_order_qty, DelOrderDetails.del_order_unit, StkBatch.unit_cost, StkBatch.unit_selling_price, StkBatch.currency_code, StkBatch.exchange_rate, ")
            sb.Append("StkBatch.sales_tax_code, StkBatch.sales_tax_amount,StkBatch.sales_tax_unit, StkBatch.sales_tax_rate, StkBatch.company_id ")
            sb.Append("FROM DelOrder INNER JOIN DelOrderDetails ON DelOrder.delivery_order_id = DelOrderDetails.delivery_order_id INNER JOIN StkBatch ON DelOrderDetails.batch_no = StkBatch.batch_no ")
            sb.Append("LEFT OUTER JOIN Customers ON DelOrder.customer_id = Customers.customer_id LEFT OUTER JOIN Stockcard ON StkBatch.item_id = Stockcard.item_id ")
            sb.Append("WHERE (StkBatch.company_id = " & company_id & ")")
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" AND " & strmasterwhereclause)
            End If
            ' GROUP BY lists every selected column except p_date, so identical rows produced by
            ' the joins collapse into one.
            sb.Append(" GROUP BY DelOrderDetails.batch_no, StkBatch.purchase_date, Stockcard.item_code, Stockcard.item_desc, StkBatch.sys_create_date, DelOrder.del_order_no, ")
            sb.Append("Customers.customer_code, Customers.customer_name, DelOrderDetails.del_order_qty, DelOrderDetails.del_order_unit, StkBatch.unit_cost, StkBatch.unit_selling_price, ")
            sb.Append("StkBatch.currency_code, StkBatch.exchange_rate, StkBatch.sales_tax_code, StkBatch.sales_tax_amount,StkBatch.sales_tax_unit, StkBatch.sales_tax_rate, StkBatch.company_id ")
            ' This starts the second branch. The row limit is not repeated here, so TOP restricts
            ' only the first branch, and UNION also removes rows duplicated between the branches.
            sb.Append("UNION SELECT StkBatch.batch_no, StkBatch.purchase_date, (SELECT MAX(p_date) ")
            sb.Append("FROM (SELECT StkBatch.purchase_date AS p_date WHERE (StkBatch.company_id = " & company_id & " AND StkBatch.batch_no = StkBatch.batch_no) ")
            sb.Append("UNION SELECT SuppInvoice.supp_inv_date AS p_date FROM StkBatch RIGHT JOIN SuppInvoiceDetails ON StkBatch.batch_no = SuppInvoiceDetails.batch_no LEFT JOIN SuppInvoice ")
            sb.Append("ON SuppInvoiceDetails.supp_inv_id = SuppInvoice.supp_inv_id WHERE (StkBatch.company_id = " & company_id & " AND StkBatch.batch_no = DelOrderDetails.batch_no) ")
            sb.Append("UNION SELECT adjustments.adj_date AS p_date FROM StkBatch RIGHT JOIN StkTrans ON StkBatch.batch_no = StkTrans.batch_no LEFT JOIN posparamreason ON StkTrans.txn_reason_code = ")
            sb.Append("posparamreason.reason_code LEFT JOIN adjustments ON posparamreason.ref_no = adjustments.adj_no WHERE (StkBatch.company_id = " & company_id & ") AND (StkBatch.batch_no = DelOrderDetails.batch_no)) AS derivedtbl_1) ")
            sb.Append("AS p_date, Stockcard.item_code, Stockcard.item_desc, StkBatch.sys_create_date, DelOrder.del_order_no, Customers.customer_code, Customers.customer_name, ")
            sb.Append("DelOrderDetails.del_order_qty, DelOrderDetails.del_order_unit, StkBatch.unit_cost, StkBatch.unit_selling_price, StkBatch.currency_code, StkBatch.exchange_rate, ")
            sb.Append("StkBatch.sales_tax_code, StkBatch.sales_tax_amount,StkBatch.sales_tax_unit, StkBatch.sales_tax_rate, StkBatch.company_id ")
            sb.Append("FROM DelOrder INNER JOIN DelOrderDetails ON DelOrder.delivery_order_id = DelOrderDetails.delivery_order_id INNER JOIN StkBatch ON DelOrderDetails.batch_no = StkBatch.batch_no ")
            ' RIGHT OUTER JOIN Customers combined with batch_no IS NULL keeps only customers with
            ' no delivery line joined to a batch. Their batch, item and order columns are NULL,
            ' and p_date is NULL because every date source is matched on a NULL batch.
            sb.Append("RIGHT OUTER JOIN Customers ON DelOrder.customer_id = Customers.customer_id LEFT OUTER JOIN Stockcard ON StkBatch.item_id = Stockcard.item_id WHERE (DelOrderDetails.batch_no IS NULL) ")
            ' The company is tested on Customers here because every StkBatch column is NULL in
            ' this branch.
            sb.Append("AND (Customers.company_id = " & company_id & ") ")
            If strdetailswhereclause.ToString <> String.Empty Then
                sb.Append("AND " & strdetailswhereclause)
            End If
            sb.Append(" GROUP BY StkBatch.batch_no, DelOrderDetails.batch_no, StkBatch.purchase_date, Stockcard.item_code, Stockcard.item_desc, StkBatch.sys_create_date, DelOrder.del_order_no, ")
            sb.Append("Customers.customer_code, Customers.customer_name, DelOrderDetails.del_order_qty, DelOrderDetails.del_order_unit, StkBatch.unit_cost, StkBatch.unit_selling_price, ")
            sb.Append("StkBatch.currency_code, StkBatch.exchange_rate, StkBatch.sales_tax_code, StkBatch.sales_tax_amount, StkBatch.sales_tax_unit, StkBatch.sales_tax_rate, StkBatch.company_id ")
            ' This ORDER BY sorts the combined result, which is allowed because both columns are
            ' in the select list.
            sb.Append("ORDER BY Customers.customer_name, DelOrder.del_order_no ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand

            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = p_NoOfSecondsSqlCommandTimeout

            da.Fill(ds, "CustomerItemTxn")

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        Catch ex As Exception
            gErrorFound = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "SalesByCust_Summary" with one row per customer: the sum of del_order_amount over
    ''' delivery lines that match a stock batch of the company. There is no branch for customers
    ''' without sales, so those customers are absent here.
    ''' </summary>
    Public Function GetSalesByCustomerSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet


        '1) Changes effected in table/sp/function along side with date yyyyMMdd
        '2) Bug No./Project Request ID along side with date yyyyMMdd
        '3) Changes of procedures along side with date yyyyMMdd
        '4) Changes of functions along side with date yyyyMMdd

        Dim strRowLimitClause As String = ""
        If intRowLimit <> -1 Then strRowLimitClause = "TOP " & intRowLimit

        Try
            da = New SqlDataAdapter
            sb = New StringBuilder

            sb.Append("SELECT " & strRowLimitClause & " Customers.customer_code, Customers.customer_name, SUM(DelOrderDetails.del_order_amount) AS TotSales ")
            sb.Append("FROM DelOrder INNER JOIN DelOrderDetails ON DelOrder.delivery_order_id = DelOrderDetails.delivery_order_id INNER JOIN StkBatch ON DelOrderDetails.item_id = StkBatch.item_id ")
            ' Matching on both item_id and batch_no ties each line to its own batch row. The LEFT
            ' OUTER JOIN to Customers sums orders without a customer row into one group with NULL
            ' code and name.
            sb.Append("AND DelOrderDetails.batch_no = StkBatch.batch_no LEFT OUTER JOIN Customers ON DelOrder.customer_id = Customers.customer_id ")
            sb.Append("WHERE (StkBatch.company_id = " & company_id & ")")
            If strmasterwhereclause.ToString <> String.Empty Then
                ' The predicate is applied before GROUP BY, so it filters delivery lines rather
                ' than totals.
                sb.Append(" AND " & strmasterwhereclause)
            End If
            sb.Append(" GROUP BY Customers.customer_code, Customers.customer_name ")
            sb.Append("ORDER BY Customers.customer_name ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand

            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = p_NoOfSecondsSqlCommandTimeout

            da.Fill(ds, "SalesByCust_Summary")

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        Catch ex As Exception
            gErrorFound = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills "SalesByCust_Details" with each delivery line's sales and cost. It also appends one
    ''' zero-valued placeholder row for each company customer that has no line passing the second
    ''' filter.
    ''' </summary>
    Public Function GetSalesByCustomerDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", Optional ByVal strmasterwhereclause2 As String = "", Optional ByVal strdetailswhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet


        '1) Changes effected in table/sp/function along side with date yyyyMMdd
        '2) Bug No./Project Request ID along side with date yyyyMMdd
        '3) Changes of procedures along side with date yyyyMMdd
        '4) Changes of functions along side with date yyyyMMdd

        Dim strRowLimitClause As String = ""
        If intRowLimit <> -1 Then strRowLimitClause = "TOP " & intRowLimit

        Try
            da = New SqlDataAdapter
            sb = New StringBuilder

            sb.Append("SELECT " & strRowLimitClause & " Customers.customer_code, Customers.customer_name, DelOrder.del_order_no, DelOrder.del_order_date, StkBatch.batch_no, ")
            sb.Append("DelOrderDetails.item_id, DelOrderDetails.del_order_qty, DelOrderDetails.del_order_unit, DelOrderDetails.del_order_price, ")
            ' TotSales is quantity times price, less the order's disc_rate taken as a percentage.
            ' TotCost is quantity times the batch unit_cost; e.g. 3 × 4.125 = 12.375 becomes 12.38
            ' because CONVERT to decimal(16,2) rounds.
            sb.Append("CONVERT(decimal(16,2),DelOrderDetails.del_order_qty * DelOrderDetails.del_order_price * (1 - (DelOrder.disc_rate / 100))) AS TotSales, StkBatch.unit_cost, ")
            sb.Append("CONVERT(decimal(16,2), DelOrderDetails.del_order_qty * StkBatch.unit_cost) AS TotCost, Stockcard.category_id ")
            sb.Append("FROM DelOrder INNER JOIN DelOrderDetails ON DelOrder.delivery_order_id = DelOrderDetails.delivery_order_id INNER JOIN StkBatch ON DelOrderDetails.item_id = StkBatch.item_id ")
            sb.Append("AND DelOrderDetails.batch_no = StkBatch.batch_no LEFT OUTER JOIN Stockcard ON DelOrderDetails.item_id = Stockcard.item_id LEFT OUTER JOIN Customers ON DelOrder.customer_id = Customers.customer_id ")
            ' The parenthesis opened here closes after the optional predicate, so the company test
            ' and strmasterwhereclause together form the first branch's WHERE.
            sb.Append("WHERE (StkBatch.company_id =" & company_id)
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" AND " & strmasterwhereclause)
            End If
            sb.Append(")")
            sb.Append(" UNION ")
            ' Each branch carries its own TOP, so a limit of 10 can return up to 20 rows.
            sb.Append("SELECT " & strRowLimitClause & " Customers.customer_code, Customers.customer_name, ")
            ' UNION matches columns by position, so each placeholder must stay in the same slot as
            ' the first branch's column: empty text, zero amounts and a NULL category_id.
            sb.Append("'' AS del_order_no, '' AS del_order_date, ")
            sb.Append("'' AS batch_no, '' AS item_id, 0 AS del_order_qty, '' AS del_order_unit, 0 AS del_order_price, ")
            sb.Append("0.00 AS TotSales, 0.00 AS unit_cost, 0.00 AS TotCost, NULL AS category_id ")
            sb.Append("FROM Customers ")
            sb.Append("WHERE (Customers.company_id = " & company_id & ") AND ")

            ' The NOT IN subquery collects customers with at least one line passing the company
            ' test and strmasterwhereclause2, and every other company customer gets the
            ' placeholder. strmasterwhereclause2 is evaluated inside this subquery, whose FROM
            ' list holds DelOrder, DelOrderDetails, StkBatch and Stockcard. If it carries the same
            ' conditions as strmasterwhereclause, each customer appears either with its lines or
            ' with one placeholder.
            sb.Append("(customer_id NOT IN (SELECT customer_id FROM DelOrder ")
            sb.Append("INNER JOIN DelOrderDetails ON DelOrder.delivery_order_id = DelOrderDetails.delivery_order_id INNER JOIN StkBatch ON DelOrderDetails.item_id = StkBatch.item_id ")
            sb.Append("AND DelOrderDetails.batch_no = StkBatch.batch_no LEFT OUTER JOIN Stockcard ON DelOrderDetails.item_id = Stockcard.item_id  ")
            sb.Append("WHERE (StkBatch.company_id = " & company_id)

            If strmasterwhereclause2.ToString <> String.Empty Then
                sb.Append(" AND " & strmasterwhereclause2)
            End If

            ' These close, in order, the subquery's WHERE parenthesis, the subquery itself and the
            ' NOT IN group opened above.
            sb.Append(")))")

            ' Sorts both branches together; both names resolve to output columns of the UNION.
            sb.Append("ORDER BY Customers.customer_name, del_order_no")


            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand

            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = p_NoOfSecondsSqlCommandTimeout

            da.Fill(ds, "SalesByCust_Details")

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        Catch ex As Exception
            gErrorFound = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

#End Region

End Class

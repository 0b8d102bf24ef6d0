' Three instance searches return sales order lines for one company: one by delivery order, one by
' shipping list number and one by packing list number. Each one checks the criteria fields, adds
' an AND clause to strSearch and a matching parameter to one SqlCommand, then builds the SELECT,
' appends the company WHERE and the gathered clauses, and fills a "Searching" table. Those three
' share the dbConnSetting field and open it just before Fill, closing it afterwards and again in
' the Catch. Errors are caught and not rethrown, so the caller gets a DataSet either way. A shared
' function counts matching transactions on a DBsetting the caller passes in.
Option Strict Off
Option Explicit On
Imports System.Text
Imports System.Data.SqlClient
Partial Public Class clsNewSalesOrder
    ''' <summary>
    ''' Connection holder for the three instance searches. Each calls OpenDB, reads DBConnection and
    ''' calls CloseDB on it, so it must be set before any search is called.
    ''' </summary>
    Private dbConnSetting As DBsetting

    'ValidDO, PartialSO and CompleteSO will go this function
    Public Function GetSalesOrderDetailByDeliveryOrder(ByVal company_id As Integer, ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria) As DataSet
        ' Returns one row per delivery-order line of this company, with the sales order, item,
        ' quantities, currency, account and users. Each filter below adds its SQL clause and its
        ' parameter together, so the parameter names must stay the same in both places.
        Dim objDataAdapter As SqlDataAdapter = Nothing
        ' Created inside the Try but returned after End Try, so when a later step throws, the
        ' caller still receives this DataSet, just without a filled "Searching" table.
        Dim objDataSet As DataSet = Nothing
        ' The query is built from several Append calls. Each literal must keep its leading or
        ' trailing space, or keywords and column names would run together across the joins.
        Dim objStringBuilder As StringBuilder = Nothing
        Try
            objDataAdapter = New SqlDataAdapter
            objDataSet = New DataSet
            objStringBuilder = New StringBuilder
            ' Holds the optional AND clauses. If every criterion is blank it stays empty and only
            ' the company filter applies.
            Dim strSearch As String = String.Empty

            ' The command only collects parameters while the SQL text is built. It is attached to
            ' the adapter after the text is complete.
            Dim objCommand As New SqlCommand
            'DO No
            If SearchSalesOrderCriteria.strDoNO.Trim() <> String.Empty Then
                ' Every clause starts with AND because it is appended after the WHERE on
                ' company_id. The % signs are added on the server, so the value matches anywhere
                ' in the column.
                strSearch += " AND p.do_NO LIKE '%' + @DoNo + '%' "
                objCommand.Parameters.AddWithValue("@DoNo", SearchSalesOrderCriteria.strDoNO)
            End If
            'Customer 
            If SearchSalesOrderCriteria.strCustomer.Trim() <> String.Empty Then
                ' This clause only ever adds a condition. A customer text that matches no hc.name
                ' removes every row, including rows whose customer join found nothing.
                strSearch += " AND hc.name LIKE '%' + @Customer + '%'"
                objCommand.Parameters.AddWithValue("@Customer", SearchSalesOrderCriteria.strCustomer)
            End If
            ' This tests st.sales_order_key on the delivery transaction, while the SO NO. column
            ' in the result shows plio.sales_order_key.
            If SearchSalesOrderCriteria.strSoNo.Trim() <> String.Empty Then
                strSearch += " AND st.sales_order_key LIKE '%' + @SoNo + '%'"
                objCommand.Parameters.AddWithValue("@SoNo", SearchSalesOrderCriteria.strSoNo)
            End If
            ' Status is matched exactly, unlike the LIKE filters around it, so a partial status
            ' text finds nothing.
            If SearchSalesOrderCriteria.strStatus.Trim() <> String.Empty Then
                strSearch += " AND st.Status = @Status "
                objCommand.Parameters.AddWithValue("@Status", SearchSalesOrderCriteria.strStatus)
            End If
            ' CustomerName filters the same hc.name as strCustomer. When both are filled, a row
            ' must contain both texts, for example "Acme" and "Ltd" together.
            If SearchSalesOrderCriteria.CustomerName.Trim() <> String.Empty Then
                strSearch += " AND hc.name LIKE '%' + @CustomerName + '%' "
                objCommand.Parameters.AddWithValue("@CustomerName", SearchSalesOrderCriteria.CustomerName)
            End If
            ' pd is joined on company_id alone, so this compares the profile rows of the company
            ' and not a value stored on each delivery line.
            If SearchSalesOrderCriteria.CreatorUser.Trim() <> String.Empty Then
                strSearch += " AND pd.creator_user = @CreatorUser "
                objCommand.Parameters.AddWithValue("@CreatorUser", SearchSalesOrderCriteria.CreatorUser)
            End If
            If SearchSalesOrderCriteria.ModUser.Trim() <> String.Empty Then
                strSearch += " AND pd.mod_user = @ModUser "
                objCommand.Parameters.AddWithValue("@ModUser", SearchSalesOrderCriteria.ModUser)
            End If
            ' The filter matches the employee name only, while the SALES PERSON column shows
            ' "code: name", so a search by employee code finds nothing here.
            If SearchSalesOrderCriteria.SalesPerson.Trim() <> String.Empty Then
                strSearch += " AND he.name LIKE '%' + @SalesPerson + '%' "
                objCommand.Parameters.AddWithValue("@SalesPerson", SearchSalesOrderCriteria.SalesPerson)
            End If
            ' The date filter is applied only when both ends are dates and neither is 1 Jan 1900,
            ' which stands for "no date". BETWEEN includes both ends, and the To date gets
            ' 23:59:59 added. For example, From 1 Mar and To 3 Mar covers 1 Mar 00:00:00 through 3
            ' Mar 23:59:59.
            If (IsDate(SearchSalesOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo)) Then
                If (SearchSalesOrderCriteria.TxnDateFrom <> CDate("01 Jan 1900") AndAlso SearchSalesOrderCriteria.TxnDateTo <> CDate("01 Jan 1900")) Then
                    ' The dates go into the SQL text in PRINT_DATE_FORMAT rather than as
                    ' parameters, so the server must read that format as a date for BETWEEN to
                    ' compare correctly.
                    strSearch += " AND st.modified_time BETWEEN '" + Format(SearchSalesOrderCriteria.TxnDateFrom, PRINT_DATE_FORMAT) + "' " + _
                    "AND '" + Format(SearchSalesOrderCriteria.TxnDateTo, PRINT_DATE_FORMAT) + " 23:59:59' "
                End If
            End If

            ' Each quoted alias becomes a DataTable column name, dots and spaces included. A NULL
            ' delivery_date passes through ISNULL(…, ''), which SQL Server turns into day zero, so
            ' style 103 shows it as 01/01/1900.
            objStringBuilder.Append("SELECT plio.sales_order_key AS 'SO NO.', " & _
                "plio.do_NO AS 'DO NO.', " & _
                "st.quotation_key AS 'QUOTATION NO.', " & _
                "st.customer_po_no AS 'CUSTOMER P.O. NO.', " & _
                "st.revision AS 'REVISION', " & _
                "hc.code + ': ' + hc.name AS 'CUSTOMER', " & _
                "CONVERT(varchar(10), ISNULL(st.delivery_date, ''), 103) AS 'DELIVERY DATE', " & _
                "ISNULL(st.notes, '') AS 'NOTES', ")

            ' Concatenating with a NULL part yields NULL, so the ISNULL turns a missing BOM into
            ' '' rather than a partial "code: ".
            objStringBuilder.Append("ISNULL(hb.code + ': ' + hb.name, '') AS 'BOM', " & _
                "ISNULL(hbu.code, '') AS 'BOM UNIT', " & _
                "hi.code + ': ' + hi.description AS 'ITEM CODE', " & _
                "hi.revision AS 'REV', " & _
                "hi.name AS 'ITEM NAME', ")

            ' OUTSTANDING QTY is the line's ORDER_qty minus the DO_qty summed over all
            ' transactions with a non-empty sales_order_key and the same sales order item. For
            ' example, an order of 100 with deliveries of 30 and 20 gives 50. If no transaction
            ' matches, SUM returns NULL and so does the column. The alias is split across two
            ' literals, so the column name has two spaces between its words.
            objStringBuilder.Append("ISNULL(hiu.code, '') AS 'UNIT', " & _
                "sti.ORDER_qty 'ORDER QTY', " & _
                "ISNULL(sti.DO_qty, 0) 'DO QTY', " & _
                "(sti.ORDER_qty - (SELECT SUM(ISNULL(O.DO_qty, 0)) FROM chronos_sales_transaction O WHERE ISNULL(O.sales_order_key, '') <> '' AND  sti.sales_order_item_ref_txn_no = O.sales_order_item_ref_txn_no)) AS 'OUTSTANDING " & _
                " QTY', ")

            ' When the rate is 0, the item-group text is shown. Otherwise the text is the currency
            ' code, " @ ", and the rate.
            objStringBuilder.Append("(CASE st.currency_rate " & _
                "WHEN 0 THEN ISNULL(hig.code + ': '+ hig.description, '') " & _
                "ELSE ISNULL(hcu.currency_code + ' @ ' + CONVERT(VARCHAR, st.currency_rate), '') " & _
                "END) AS 'CURRENCY', " & _
                "ISNULL(hp.code + ': '+ hp.name, '') AS 'P.CATEGORY', " & _
                "ISNULL(ha.key + ': ' + ha.name + ' ' + ha.reference, '') AS 'INCOME ACCOUNT', ")

            ' TRANS DATE is st.modified_time in style 103 (dd/mm/yyyy), the same column the date
            ' filter and the ORDER BY use.
            objStringBuilder.Append("st.ref_doc_no AS 'REF DOC NO.', " & _
                "CONVERT(varchar(10), st.modified_time, 103) 'TRANS DATE', " & _
                "st.creator_user 'CREATOR USER', " & _
                "st.mod_user 'MODIFIED USER', " & _
                "he.code + ': ' + he.name 'SALES PERSON', " & _
                "st.open_flag AS 'OPEN FLAG' ")

            '10 = delivery order
            objStringBuilder.Append("FROM    chronos_sales_order plio " & _
                "     INNER JOIN " & _
                "     chronos_sales_transaction st " & _
                "     ON st.type = '10' " & _
                "     AND st.type_desc = '" & SalesType.DO & "' " & _
                "     AND plio.do_key = st.document_no " & _
                "     INNER JOIN " & _
                "     chronos_sales_item sti " & _
                "     ON st.ref_txn_no = sti.ref_txn_no " & _
                "     AND st.type = sti.type " & _
                "     INNER JOIN " & _
                "     chronos_item hi " & _
                "     ON sti.item_key = hi.key ")

            ' Because of the inner joins above, a sales order appears only with a delivery
            ' transaction of type '10' and type_desc SalesType.DO whose document_no equals do_key,
            ' plus an item line and an item. The LEFT joins here keep the line even when the
            ' account, sales order item, BOM or unit is missing. The ISNULL wrappers in the select
            ' list then show those gaps as empty text.
            objStringBuilder.Append("LEFT OUTER JOIN " & _
                "chronos_account ha " & _
                "ON st.account_key = ha.key " & _
                "LEFT OUTER JOIN " & _
                "chronos_sales_order_item plioi " & _
                "ON plioi.Ref_Txn_No = sti.Sales_Order_Item_Ref_Txn_No " & _
                "LEFT OUTER JOIN " & _
                "chronos_project_bom hb " & _
                "ON plioi.bom_key = hb.key " & _
                "LEFT OUTER JOIN chronos_item_unit hbu " & _
                "ON plioi.bom_unit_key = hbu.key " & _
                "LEFT OUTER JOIN " & _
                "chronos_item_unit hiu " & _
                "ON sti.unit_key = hiu.key ")

            ' The customer, employee and profile joins are LEFT joins, but once a customer or
            ' sales person filter is set, a row whose join found nothing fails the LIKE and is
            ' dropped. Each profile row of the company pairs with each line, so several profile
            ' rows would repeat every line.
            objStringBuilder.Append("LEFT OUTER JOIN " & _
                "chronos_category hp " & _
                "ON st.project_key = hp.key " & _
                "LEFT OUTER JOIN " & _
                "chronos_currency hcu " & _
                "ON st.currency_key = hcu.key " & _
                "LEFT OUTER JOIN " & _
                "chronos_item_group hig " & _
                "ON st.currency_key = hig.key " & _
                "LEFT OUTER JOIN " & _
                "chronos_address hc " & _
                "ON st.customer_key = hc.key " & _
                "LEFT OUTER JOIN " & _
                "chronos_employee he " & _
                "ON st.employee_key = he.Key " & _
                "LEFT OUTER JOIN " & _
                "chronos_profile pd " & _
                "ON plio.company_id = pd.company_id ")
            ' company_id is an Integer, so only digits go into the SQL text here. This WHERE must
            ' come before strSearch, because every filter clause begins with AND.
            objStringBuilder.Append("WHERE plio.company_id = " & company_id & "")

            ' Trim is used only to test for emptiness. The clauses go in as built, each with its
            ' own leading space after the WHERE.
            If strSearch.Trim <> String.Empty Then
                objStringBuilder.Append(strSearch)
            End If

            ' Newest transactions come first.
            objStringBuilder.Append(" ORDER BY st.modified_time DESC ")

            ' OpenDB runs before DBConnection is read, and CloseDB runs both after Fill and in the
            ' Catch.
            dbConnSetting.OpenDB()

            ' The command gathered its parameters while the filters were checked and only now
            ' becomes the SelectCommand. Every @name written into strSearch has its parameter
            ' added in the same If block, so the text and the parameters agree.
            objDataAdapter.SelectCommand = objCommand
            objDataAdapter.SelectCommand.Connection = dbConnSetting.DBConnection
            objDataAdapter.SelectCommand.CommandText = objStringBuilder.ToString

            ' The result table in the returned DataSet is named "Searching".
            objDataAdapter.Fill(objDataSet, "Searching")
            objDataAdapter.Dispose()

            ' Fill has already copied every row into objDataSet, so the DataSet stays usable after
            ' the connection is closed.
            dbConnSetting.CloseDB()
            objStringBuilder = Nothing
        Catch ex As Exception
            ' The exception is neither rethrown nor logged. Cleanup mirrors the success path, and
            ' execution continues to the Return below.
            objDataAdapter.Dispose()
            dbConnSetting.CloseDB()
            objStringBuilder = Nothing
        End Try
        ' Returned on both paths. After a failure it usually holds no "Searching" table, which is
        ' the only sign to the caller.
        Return objDataSet
    End Function

    ''' <summary>
    ''' Returns sales order lines of this company keyed by shipping list number (bol_kapal), with
    ''' order, picked and balance quantities. The filter clauses follow the same rules as the
    ''' delivery-order search.
    ''' </summary>
    Public Function GetSalesOrderDetailByShipping(ByVal company_id As Integer, ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria) As DataSet
        Dim objDataAdapter As SqlDataAdapter = Nothing
        Dim objDataSet As DataSet = Nothing
        Dim objStringBuilder As StringBuilder = Nothing
        Try
            objDataAdapter = New SqlDataAdapter
            objDataSet = New DataSet
            objStringBuilder = New StringBuilder
            Dim strSearch As String = String.Empty

            ' Parameters collect on this command while the clauses are built. It is attached to
            ' the adapter only after the full text is ready, as in the delivery-order search.
            Dim objCommand As New SqlCommand
            'ShippingList No
            If SearchSalesOrderCriteria.strShippingListNo.Trim() <> String.Empty Then
                ' The shipping list number is matched anywhere in bol_kapal.
                strSearch += " AND hslo.bol_kapal LIKE '%' + @ShippingListNo + '%' "
                objCommand.Parameters.AddWithValue("@ShippingListNo", SearchSalesOrderCriteria.strShippingListNo)
            End If

            'Customer 
            If SearchSalesOrderCriteria.strCustomer.Trim() <> String.Empty Then
                strSearch += " AND hc.name LIKE '%' + @Customer + '%'"
                objCommand.Parameters.AddWithValue("@Customer", SearchSalesOrderCriteria.strCustomer)
            End If

            ' In this query st is the sales order transaction of type '5', so the key filter tests
            ' the order's own transaction key.
            If SearchSalesOrderCriteria.strSoNo.Trim() <> String.Empty Then
                strSearch += " AND st.sales_order_key LIKE '%' + @SoNo + '%'"
                objCommand.Parameters.AddWithValue("@SoNo", SearchSalesOrderCriteria.strSoNo)
            End If

            If SearchSalesOrderCriteria.strStatus.Trim() <> String.Empty Then
                strSearch += " AND st.Status = @Status "
                objCommand.Parameters.AddWithValue("@Status", SearchSalesOrderCriteria.strStatus)
            End If

            If SearchSalesOrderCriteria.CustomerName.Trim() <> String.Empty Then
                strSearch += " AND hc.name LIKE '%' + @CustomerName + '%' "
                objCommand.Parameters.AddWithValue("@CustomerName", SearchSalesOrderCriteria.CustomerName)
            End If

            If SearchSalesOrderCriteria.CreatorUser.Trim() <> String.Empty Then
                strSearch += " AND pd.creator_user = @CreatorUser "
                objCommand.Parameters.AddWithValue("@CreatorUser", SearchSalesOrderCriteria.CreatorUser)
            End If

            If SearchSalesOrderCriteria.ModUser.Trim() <> String.Empty Then
                strSearch += " AND pd.mod_user = @ModUser "
                objCommand.Parameters.AddWithValue("@ModUser", SearchSalesOrderCriteria.ModUser)
            End If

            If SearchSalesOrderCriteria.SalesPerson.Trim() <> String.Empty Then
                strSearch += " AND he.name LIKE '%' + @SalesPerson + '%' "
                objCommand.Parameters.AddWithValue("@SalesPerson", SearchSalesOrderCriteria.SalesPerson)
            End If

            ' Same date rule as the delivery-order search: both ends must be dates other than 1
            ' Jan 1900, and the To day counts through 23:59:59.
            If (IsDate(SearchSalesOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo)) Then
                If (SearchSalesOrderCriteria.TxnDateFrom <> CDate("01 Jan 1900") AndAlso SearchSalesOrderCriteria.TxnDateTo <> CDate("01 Jan 1900")) Then
                    strSearch += " AND st.modified_time BETWEEN '" + Format(SearchSalesOrderCriteria.TxnDateFrom, PRINT_DATE_FORMAT) + "' " + _
                    "AND '" + Format(SearchSalesOrderCriteria.TxnDateTo, PRINT_DATE_FORMAT) + " 23:59:59' "
                End If
            End If

            ' DISTINCT removes only rows that are identical in every column shown. Lines with
            ' different shipping dates stay separate.
            objStringBuilder.Append("SELECT DISTINCT hslo.bol_kapal AS 'NO.', " & _
                "hc.name 'CUSTOMER', " & _
                "st.sales_order_key 'REF No', " & _
                "hi.code + ': ' + hi.name AS 'FINISHED ITEM CODE', " & _
                "hi.revision 'REV', " & _
                "DBO.GetSOQtyByShip(hslo.company_id, hHSLOL.REF_TXN_NO) 'ORDER QTY', " & _
                "CONVERT(varchar(10), ISNULL(shsl.modified_time, 0), 103) 'SHIPPING DATE', " & _
                "CONVERT(varchar(10), st.modified_time, 103) 'TRANS DATE', ")

            ' QTY DONE PICKING and BAL QTY come from database scalar functions called with the
            ' company and the sales order item's ref_txn_no, so each output row runs them again.
            ' They are named in the SELECT before DISTINCT is applied.
            objStringBuilder.Append("st.status 'STATUS', " & _
                "DBO.GetQtyPickingShippingByShip(hslo.company_id, HHSLOL.REF_TXN_NO) 'QTY DONE PICKING', " & _
                "DBO.CHECKBALQTYBYSHIP(hslo.company_id, hHSLOL.REF_TXN_NO) 'BAL QTY'" & _
                " FROM ")

            '5 = sales order
            objStringBuilder.Append("chronos_sales_order hslo " & _
                "INNER JOIN chronos_sales_order_item hHSLOL " & _
                "ON hslo.key = hHSLOL.key " & _
                "INNER JOIN chronos_item hi " & _
                "ON hHSLOL.item_key = hi.key " & _
                "INNER JOIN chronos_sales_transaction st " & _
                "ON st.type = '5' " & _
                "AND hslo.sales_order_key = st.document_no " & _
                "AND st.ref_txn_no = hHSLOL.sales_transaction_ref_txn_no ")

            ' An item with no shipping line gets a NULL shsl, and SHIPPING DATE becomes
            ' ISNULL(NULL, 0), day zero, shown as 01/01/1900. An item with several shipping lines
            ' gives one row per line date.
            objStringBuilder.Append("LEFT OUTER JOIN chronos_sales_order_item_shipping_line hHSHISL " & _
                "ON hHSLOL.ref_txn_no = hHSHISL.sales_order_item_ref_txn_no " & _
                "LEFT OUTER JOIN chronos_sales_shipping_line shsl " & _
                "ON hHSHISL.sales_shipping_line_ref_txn_no = shsl.ref_txn_no " & _
                "LEFT OUTER JOIN chronos_address hc " & _
                "ON st.customer_key = hc.key " & _
                "LEFT OUTER JOIN chronos_employee he " & _
                "ON st.employee_key = he.Key " & _
                "LEFT OUTER JOIN chronos_profile pd " & _
                "ON hslo.company_id = pd.company_id ")

            ' company_id is an Integer, so only digits go into the SQL text. No ORDER BY follows,
            ' so row order is whatever the server returns.
            objStringBuilder.Append("WHERE hslo.company_id = " & company_id & "")

            ' Appended after the WHERE on company_id, because every clause begins with AND.
            If strSearch.Trim <> String.Empty Then
                objStringBuilder.Append(strSearch)
            End If

            ' Connection handling and the result table name follow the delivery-order search.
            dbConnSetting.OpenDB()

            objDataAdapter.SelectCommand = objCommand
            objDataAdapter.SelectCommand.Connection = dbConnSetting.DBConnection
            objDataAdapter.SelectCommand.CommandText = objStringBuilder.ToString

            objDataAdapter.Fill(objDataSet, "Searching")
            objDataAdapter.Dispose()

            dbConnSetting.CloseDB()
            objStringBuilder = Nothing
        Catch ex As Exception
            ' As in the delivery-order search, the error is dropped after cleanup and the DataSet
            ' is still returned.
            objDataAdapter.Dispose()
            dbConnSetting.CloseDB()
            objStringBuilder = Nothing
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Returns sales order lines of this company keyed by packing list number (nama_ekspedisi).
    ''' Otherwise it matches the shipping search, except for the transaction filter and the quantity
    ''' functions.
    ''' </summary>
    Public Function GetSalesOrderDetailByPacking(ByVal company_id As Integer, ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria) As DataSet
        Dim objDataAdapter As SqlDataAdapter = Nothing
        Dim objDataSet As DataSet = Nothing
        Dim objStringBuilder As StringBuilder = Nothing
        Try
            objDataAdapter = New SqlDataAdapter
            objDataSet = New DataSet
            objStringBuilder = New StringBuilder
            Dim strSearch As String = String.Empty

            ' Same clause-and-parameter pattern as the other searches. Only the first filter
            ' differs, and it tests the packing list number.
            Dim objCommand As New SqlCommand
            'PackList No
            If SearchSalesOrderCriteria.strPackListNo.Trim() <> String.Empty Then
                ' The packing list number is matched anywhere in nama_ekspedisi.
                strSearch += " AND hslo.nama_ekspedisi LIKE '%' + @PackListNo + '%' "
                objCommand.Parameters.AddWithValue("@PackListNo", SearchSalesOrderCriteria.strPackListNo)
            End If

            'Customer 
            If SearchSalesOrderCriteria.strCustomer.Trim() <> String.Empty Then
                strSearch += " AND hc.name LIKE '%' + @Customer + '%'"
                objCommand.Parameters.AddWithValue("@Customer", SearchSalesOrderCriteria.strCustomer)
            End If

            If SearchSalesOrderCriteria.strSoNo.Trim() <> String.Empty Then
                strSearch += " AND st.sales_order_key LIKE '%' + @SoNo + '%'"
                objCommand.Parameters.AddWithValue("@SoNo", SearchSalesOrderCriteria.strSoNo)
            End If

            If SearchSalesOrderCriteria.strStatus.Trim() <> String.Empty Then
                strSearch += " AND st.Status = @Status "
                objCommand.Parameters.AddWithValue("@Status", SearchSalesOrderCriteria.strStatus)
            End If

            If SearchSalesOrderCriteria.CustomerName.Trim() <> String.Empty Then
                strSearch += " AND hc.name LIKE '%' + @CustomerName + '%' "
                objCommand.Parameters.AddWithValue("@CustomerName", SearchSalesOrderCriteria.CustomerName)
            End If

            If SearchSalesOrderCriteria.CreatorUser.Trim() <> String.Empty Then
                strSearch += " AND pd.creator_user = @CreatorUser "
                objCommand.Parameters.AddWithValue("@CreatorUser", SearchSalesOrderCriteria.CreatorUser)
            End If

            If SearchSalesOrderCriteria.ModUser.Trim() <> String.Empty Then
                strSearch += " AND pd.mod_user = @ModUser "
                objCommand.Parameters.AddWithValue("@ModUser", SearchSalesOrderCriteria.ModUser)
            End If

            If SearchSalesOrderCriteria.SalesPerson.Trim() <> String.Empty Then
                strSearch += " AND he.name LIKE '%' + @SalesPerson + '%' "
                objCommand.Parameters.AddWithValue("@SalesPerson", SearchSalesOrderCriteria.SalesPerson)
            End If

            If (IsDate(SearchSalesOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo)) Then
                If (SearchSalesOrderCriteria.TxnDateFrom <> CDate("01 Jan 1900") AndAlso SearchSalesOrderCriteria.TxnDateTo <> CDate("01 Jan 1900")) Then
                    strSearch += " AND st.modified_time BETWEEN '" + Format(SearchSalesOrderCriteria.TxnDateFrom, PRINT_DATE_FORMAT) + "' " + _
                    "AND '" + Format(SearchSalesOrderCriteria.TxnDateTo, PRINT_DATE_FORMAT) + " 23:59:59' "
                End If
            End If

            ' DISTINCT works as in the shipping search. PACKING DATE also reads shsl through the
            ' shipping-line joins, so an item with no shipping line shows 01/01/1900.
            objStringBuilder.Append("SELECT DISTINCT hslo.nama_ekspedisi AS 'NO.', " & _
                "hc.name 'CUSTOMER', " & _
                "st.sales_order_key 'REF No', " & _
                "hi.code + ': ' + hi.name AS 'FINISHED ITEM CODE', " & _
                "hi.revision 'REV', " & _
                "DBO.GetSOQtyByShip(hslo.company_id, hHSLOL.REF_TXN_NO) 'ORDER QTY', " & _
                "CONVERT(varchar(10), ISNULL(shsl.modified_time, 0), 103) 'PACKING DATE', " & _
                "CONVERT(varchar(10), st.modified_time, 103) 'TRANS DATE', ")

            ' Only these two functions differ from the shipping search, because picking quantity
            ' and balance come from the packing variants. ORDER QTY uses the same function as
            ' shipping.
            objStringBuilder.Append("st.status 'STATUS', " & _
                "DBO.GetQtyPickingPackingByShip(hslo.company_id, HHSLOL.REF_TXN_NO) 'QTY DONE PICKING', " & _
                "DBO.CHECKBALQTYBYPACK(hslo.company_id, hHSLOL.REF_TXN_NO) 'BAL QTY'" & _
                " FROM ")

            '--type of packing list--
            objStringBuilder.Append("chronos_sales_order hslo " & _
                "INNER JOIN chronos_sales_order_item hHSLOL " & _
                "ON hslo.key = hHSLOL.key " & _
                "INNER JOIN chronos_item hi " & _
                "ON hHSLOL.item_key = hi.key " & _
                "INNER JOIN chronos_sales_transaction st " & _
                "ON st.type_desc = '" & SalesType.PACKLIST & "' " & _
                "AND hslo.sales_order_key = st.document_no " & _
                "AND st.ref_txn_no = hHSLOL.sales_transaction_ref_txn_no ")

            ' The transaction join above matches on type_desc = SalesType.PACKLIST with no numeric
            ' type test, unlike the '5' used by the shipping search. It still ties the transaction
            ' to the sales order and to the item line.
            objStringBuilder.Append("LEFT OUTER JOIN chronos_sales_order_item_shipping_line hHSHISL " & _
                "ON hHSLOL.ref_txn_no = hHSHISL.sales_order_item_ref_txn_no " & _
                "LEFT OUTER JOIN chronos_sales_shipping_line shsl " & _
                "ON hHSHISL.sales_shipping_line_ref_txn_no = shsl.ref_txn_no " & _
                "LEFT OUTER JOIN chronos_address hc " & _
                "ON st.customer_key = hc.key " & _
                "LEFT OUTER JOIN chronos_employee he " & _
                "ON st.employee_key = he.Key " & _
                "LEFT OUTER JOIN chronos_profile pd " & _
                "ON hslo.company_id = pd.company_id ")

            ' Only digits of the Integer company_id enter the text. As in the shipping search, no
            ' ORDER BY follows.
            objStringBuilder.Append("WHERE hslo.company_id = " & company_id & "")

            If strSearch.Trim <> String.Empty Then
                objStringBuilder.Append(strSearch)
            End If

            ' Opened only after the full text is built, so an error in the criteria checks leaves
            ' no connection open.
            dbConnSetting.OpenDB()

            objDataAdapter.SelectCommand = objCommand
            objDataAdapter.SelectCommand.Connection = dbConnSetting.DBConnection
            objDataAdapter.SelectCommand.CommandText = objStringBuilder.ToString

            objDataAdapter.Fill(objDataSet, "Searching")
            objDataAdapter.Dispose()

            dbConnSetting.CloseDB()
            objStringBuilder = Nothing
        Catch ex As Exception
            ' Cleanup here matches the success path, and the exception is not passed on.
            objDataAdapter.Dispose()
            dbConnSetting.CloseDB()
            objStringBuilder = Nothing
        End Try
        Return objDataSet
    End Function

    ''' <summary>
    ''' Returns True only when at least one transaction with this ref_txn_no has open_flag 'F' and
    ''' an empty status. Any error leaves the result False, and the connection is closed on every
    ''' path.
    ''' </summary>
    Public Shared Function IsSalesOrderStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim blnResult As Boolean = False
        Try
            ' dbset is passed ByRef but is never reassigned here. It only opens, supplies
            ' DBConnection and closes.
            dbset.OpenDB()

            ' This command gets no parameters, so the whole condition sits in the text below.
            Dim command As New SqlCommand
            command.Connection = dbset.DBConnection
            ' RevTxnNo is an Integer, so only digits are concatenated into the SQL.
            command.CommandText = "SELECT COUNT(ref_txn_no) FROM chronos_sales_transaction WHERE ref_txn_no = " & RevTxnNo & "" & _
            " AND open_flag = 'F' AND status = ''"

            ' COUNT always returns one row, so a ref_txn_no with no matching rows gives 0.
            Dim iCount As Integer = Common.GetInteger(command.ExecuteScalar())

            ' Any count above zero, including duplicates such as 2, gives True.
            If iCount = 0 Then
                blnResult = False
            Else
                blnResult = True
            End If
        Catch ex As Exception

        Finally
            ' Finally runs after both the Try and the empty Catch, so CloseDB is called even when
            ' OpenDB or the query throws.
            dbset.CloseDB()
        End Try

        Return blnResult
    End Function
End Class

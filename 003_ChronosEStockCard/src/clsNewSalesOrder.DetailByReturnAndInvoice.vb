' Runs sales order searches against SQL Server and returns each result as a DataSet whose rows are
' filled into a table named SOByRef. All three public functions follow the same path: they turn
' the non-blank fields of a SearchSalesOrderCriteria into extra AND clauses, build a SELECT around
' a company filter, open the shared _oDB connection, fill the DataSet through a SqlDataAdapter and
' close the connection again. The plain search reads sales orders with cost, arrival and margin
' figures. The second search reaches orders through return detail rows, and the third reaches them
' through invoice detail rows. The functions share no state except _oDB, so they can be called in
' any order.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesOrder

    ''' <summary>
    ''' Connection wrapper shared by the three query methods. Each method calls OpenDB, binds
    ''' DBConnection to its command and calls CloseDB on both the success and the exception path, so
    ''' the connection is left closed after every call.
    ''' </summary>
    Private _oDB As DBsetting

    ''' <summary>
    ''' Builds the order search from the criteria and returns one row per distinct combination of
    ''' selected columns. Blank criteria add no filter, so an empty criteria object returns every
    ''' matching order of the given company.
    ''' </summary>
    Public Function GetSalesOrderDetail(ByVal company_id As Integer, ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria) As DataSet
        Dim daSOByRef As SqlDataAdapter = Nothing
        Dim dsSOByRef As DataSet = Nothing
        Dim strSqlStatement As StringBuilder = Nothing
        Try
            daSOByRef = New SqlDataAdapter
            dsSOByRef = New DataSet
            strSqlStatement = New StringBuilder
            ' Collects the optional filters. Each piece starts with " AND " because it is appended
            ' after the mandatory company condition in the WHERE clause. Every criteria string is
            ' trimmed before the test, so a value of only spaces counts as blank. A Nothing field
            ' would throw at Trim and end in the Catch block.
            Dim strAdditionalWhere As String = String.Empty

            If SearchSalesOrderCriteria.strQuoteNo.Trim <> String.Empty Then
                strAdditionalWhere += " AND c.Quote_no= N" & SearchSalesOrderCriteria.strQuoteNo.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strCustomer.Trim <> String.Empty Then
                ' The N placed before the value returned by SQLQuote marks a Unicode string
                ' literal in T-SQL, so non-ASCII customer codes compare correctly.
                strAdditionalWhere += " AND e.Code LIKE N" & SearchSalesOrderCriteria.strCustomer.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strSoNo.Trim <> String.Empty Then
                strAdditionalWhere += " AND a.Doc_no= N" & SearchSalesOrderCriteria.strSoNo.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strStatus.Trim <> String.Empty Then
                strAdditionalWhere += " AND a.Status= N" & SearchSalesOrderCriteria.strStatus.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.CustomerName.Trim <> String.Empty Then
                strAdditionalWhere += " AND e.Name LIKE N" & SearchSalesOrderCriteria.CustomerName.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.CreatorUser.Trim <> String.Empty Then
                strAdditionalWhere += " AND f.Mem_Name LIKE N" & SearchSalesOrderCriteria.CreatorUser.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.ModUser.Trim <> String.Empty Then
                strAdditionalWhere += " AND g.Mem_Name LIKE N" & SearchSalesOrderCriteria.ModUser.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.SalesPerson.Trim <> String.Empty Then
                strAdditionalWhere += " AND h.Code LIKE N" & SearchSalesOrderCriteria.SalesPerson.SQLQuote & ""
            End If

            ' The date filter is added only when both ends are set. CDate("0:00:00") is the
            ' default Date value, so an unset From or To skips the whole range rather than
            ' producing a half-open one.
            If IsDate(SearchSalesOrderCriteria.TxnDateFrom) = True AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo) = True Then
                If SearchSalesOrderCriteria.TxnDateFrom <> CDate("0:00:00") AndAlso SearchSalesOrderCriteria.TxnDateTo <> CDate("0:00:00") Then
                    ' The range covers whole days and includes both ends. For example, From set to
                    ' day 5 and To set to day 7 becomes ETA_DateTime >= day 5 00:00:00 AND <= day
                    ' 7 23:59:59. The outer parentheses keep the two conditions together.
                    strAdditionalWhere += " AND (a.ETA_DateTime >= '" & Format(SearchSalesOrderCriteria.TxnDateFrom, session.SQLdateFormat) & " 00:00:00'"
                    strAdditionalWhere += " AND a.ETA_DateTime <= '" & Format(SearchSalesOrderCriteria.TxnDateTo, session.SQLdateFormat) & " 23:59:59') "
                End If
            End If

            ' cusName and Name prefix the country code from r, using an empty string when there is
            ' no country. If any of the three Cus_ name columns is NULL, the whole concatenation
            ' becomes NULL.
            strSqlStatement.Append(" SELECT  distinct  a.Doc_no Code,a.Doc_no,a.Status alter_status,a.Quote_no QuoteNo,a.Quote_id,ISNULL(r.code,'') + ' ' + a.Cus_Company + ' ' + a.Cus_Name_1 + ' ' + a.Cus_Name_2 cusName,")
            ' Style 103 in CONVERT renders the ETA as dd/mm/yyyy text, so DocDate sorts as a
            ' string rather than as a date.
            strSqlStatement.Append(" CONVERT(CHAR(10), a.ETA_DateTime, 103) DocDate,e.Code AccNo,ISNULL(r.code,'') + ' ' + a.Cus_Company + ' ' + a.Cus_Name_1 + ' ' + a.Cus_Name_2 Name,a.Document_amt Amount,a.Debtor_id,  w.SalesOpenQty OpenQty, w.SalesArrivalqty ArrivalQty, ")
            strSqlStatement.Append(" f.Mem_Name CreatorUser, ")
            strSqlStatement.Append(" ISNULL(g.Mem_Name,'') LastModUser, ")
            strSqlStatement.Append(" a.post_date LastModifiedDate, ")
            strSqlStatement.Append(" '' SearchBy, ")
            strSqlStatement.Append(" ISNULL(a.Salesperson_Id,0) as SalesID, ")
            strSqlStatement.Append(" i.Description Status, ")
            ' GP is gross profit as a percentage of the document amount. With gp 25 and
            ' Document_amt 200 it gives (25 / 200) * 100 = 12.5. The zero checks return 0 instead
            ' of dividing by a zero amount.
            strSqlStatement.Append(" case when a.gp <> 0 AND a.Document_amt <> 0 then (a.gp / a.Document_amt) * 100 ELSE 0 End as GP, ")
            ' ProfitMargin compares arrival sales value with cost times quantity. With
            ' SalesArrival 1200, SalesArrivalCost 10 and SalesArrivalqty 100 it gives (1200 / 1000
            ' - 1) * 100 = 20. The result is forced to 0 when either the cost or the sales value
            ' is zero or NULL.
            strSqlStatement.Append(" case when ISNULL(u.SalesArrivalCost,0) <> 0 AND ISNULL(w.SalesArrival,0) <> 0 then ((w.SalesArrival / (u.SalesArrivalCost * w.SalesArrivalqty))-1)*100 ELSE 0 End as ProfitMargin, ")
            ' ISNULL(' ' + code, '') drops the separating space when there is no shipment
            ' provider. The value is then the delivery date alone, as dd/mm/yyyy.
            strSqlStatement.Append(" CONVERT(CHAR(10), a.Delivery_date, 103) + ISNULL(' ' + q.ServiceProviderCode,'') DeliveryMode, ")
            strSqlStatement.Append(" a.less_charge AS LessCharges, ")
            strSqlStatement.Append(" A.Document_amt AS TotalAmountInclusiveGST, ")
            strSqlStatement.Append(" '' UDFDetails ")
            ' Tables such as SO, Quote, SO_Cost and SO_Shipment are qualified with gsDBPrefix,
            ' Debtor and Agent with gsDBMainPrefix, and the dbo tables are named directly. NOLOCK
            ' reads without taking shared locks, so rows still being written by other transactions
            ' can appear.
            strSqlStatement.Append(" FROM   " & gsDBPrefix & "SO AS a WITH (NOLOCK) ")
            strSqlStatement.Append(" LEFT OUTER JOIN " & gsDBPrefix & "Quote b WITH (NOLOCK) ON a.quote_id = b.id ")
            ' This is an inner join, so an order without an SO_Cost row is left out of the result
            ' even when every filter matches.
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "SO_Cost AS u WITH (NOLOCK) ON a.id = u.SO_id ")
            strSqlStatement.Append(" LEFT OUTER JOIN " & gsDBMainPrefix & "Debtor e	WITH (NOLOCK) ON a.Debtor_id = e.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastermember f WITH (NOLOCK) ON a.CreatedById = f.mem_id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastermember g WITH (NOLOCK) ON a.LastModifiedById = g.mem_id ")
            strSqlStatement.Append(" LEFT JOIN " & gsDBMainPrefix & "Agent h	WITH (NOLOCK) ON a.Agent_id = h.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.mastercode i WITH (NOLOCK) ON a.Status = i.code AND i.Type = 'SODocStatus' ")
            strSqlStatement.Append(" LEFT JOIN mastercode j WITH (NOLOCK) ON a.quote_revision = j.code AND j.type = 'QuoteRevision' ")
            ' Shipment and arrival detail joins can return several rows per order. DISTINCT
            ' collapses the copies that end up with identical selected columns.
            strSqlStatement.Append(" LEFT JOIN " & gsDBPrefix & "SO_Shipment AS k WITH (NOLOCK) ON k.SOID = a.id ")
            strSqlStatement.Append(" LEFT JOIN mastercode l WITH (NOLOCK) ON l.Code = k.Alter_4 AND l.Type = 'SOShipmentStatus' ")
            strSqlStatement.Append(" LEFT JOIN dbo.ServiceProvider as q2 WITH (NOLOCK) ON q2.Id = a.Forwarder_id ")
            strSqlStatement.Append(" LEFT JOIN dbo.ServiceProvider as q WITH (NOLOCK) ON q.Id = a.Shipment_Via ")
            strSqlStatement.Append(" LEFT JOIN dbo.SO_SalesArrivalDetails u2 WITH (NOLOCK) ON u2.So_ID = a.ID ")
            strSqlStatement.Append(" LEFT join dbo.Mastercode as v WITH (NOLOCK) ON a.Alter_4 = v.Code and v.Type = 'SOPaymentStatus' ")
            ' This inner join is the source of OpenQty, ArrivalQty and SalesArrival. Orders with
            ' no SO_SalesArrivalDetails row are excluded, and orders with several differing rows
            ' appear once per distinct set of values.
            strSqlStatement.Append(" INNER JOIN dbo.SO_SalesArrivalDetails w WITH (NOLOCK) On w.So_ID = a.ID ")
            strSqlStatement.Append(" LEFT JOIN dbo.mastercode x WITH (NOLOCK) ON a.Alter_5 = x.Code AND x.Type = 'POSalesDBTerm' ")
            strSqlStatement.Append(" LEFT JOIN dbo.Quote y WITH (NOLOCK) ON y.Quote_no = a.Quote_no ")

            strSqlStatement.Append(" LEFT JOIN dbo.mastercustomerpostatus n WITH (NOLOCK) ON n.id = y.POStatusID ")
            strSqlStatement.Append(" LEFT JOIN dbo.Revision z WITH (NOLOCK) ON z.RevisionId = a.Quote_id ")

            strSqlStatement.Append(" LEFT JOIN mastercountry as r WITH (NOLOCK) ON e.country_id = r.id")

            ' company_id is an Integer, so it is concatenated as a numeric literal and always
            ' restricts the search to one company.
            strSqlStatement.Append(" WHERE a.Company_id = " & company_id & "")


            If strAdditionalWhere.Trim <> String.Empty Then
                strSqlStatement.Append(strAdditionalWhere)
            End If
            ' The connection is opened only after the whole statement is built, which keeps it
            ' open just for the Fill.
            _oDB.OpenDB()
            daSOByRef.SelectCommand = New SqlCommand
            daSOByRef.SelectCommand.Connection = _oDB.DBConnection
            daSOByRef.SelectCommand.CommandText = strSqlStatement.ToString
            ' Fill creates the SOByRef table from the reader's columns, so callers read the
            ' columns by the aliases given in the SELECT.
            daSOByRef.Fill(dsSOByRef, "SOByRef")
            daSOByRef.Dispose()
            _oDB.CloseDB()
            strSqlStatement = Nothing
        Catch ex As Exception
            ' On any exception the adapter is disposed and the connection closed. The function
            ' still returns the DataSet created earlier, which may hold no SOByRef table, so
            ' callers get no exception from it.
            daSOByRef.Dispose()
            _oDB.CloseDB()
            strSqlStatement = Nothing
        End Try
        Return dsSOByRef
    End Function

    ''' <summary>
    ''' Searches orders through their return detail rows. Alias b is the order row linked to a
    ''' return detail by SO_id, and alias a is the order that the detail's SO_PID points to. Each
    ''' filter applies to whichever alias the column is read from.
    ''' </summary>
    Public Function GetSalesOrderDetailBySoReturn(ByVal company_id As Integer, ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria) As DataSet
        Dim daSOByRef As SqlDataAdapter = Nothing
        Dim dsSOByRef As DataSet = Nothing
        Dim strSqlStatement As StringBuilder = Nothing
        Try
            daSOByRef = New SqlDataAdapter
            dsSOByRef = New DataSet
            strSqlStatement = New StringBuilder
            Dim strAdditionalWhere As String = String.Empty

            If SearchSalesOrderCriteria.strSoReturnNo.Trim <> String.Empty Then
                ' The return document number is matched against b.Doc_no, the order row joined on
                ' SO_id, not against the return detail.
                strAdditionalWhere += " AND b.Doc_no= N" & SearchSalesOrderCriteria.strSoReturnNo.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strCustomer.Trim <> String.Empty Then
                strAdditionalWhere += " AND e.Code LIKE N" & SearchSalesOrderCriteria.strCustomer.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strSoNo.Trim <> String.Empty Then
                ' The SO number, status, date range and creator/modifier filters all test alias a,
                ' the order reached through SO_PID. Customer and salesperson come from e and h,
                ' which are joined to b.
                strAdditionalWhere += " AND a.Doc_no= N" & SearchSalesOrderCriteria.strSoNo.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strStatus.Trim <> String.Empty Then
                strAdditionalWhere += " AND a.Status= N" & SearchSalesOrderCriteria.strStatus.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.CustomerName.Trim <> String.Empty Then
                strAdditionalWhere += " AND e.Name LIKE N" & SearchSalesOrderCriteria.CustomerName.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.CreatorUser.Trim <> String.Empty Then
                strAdditionalWhere += " AND f.Mem_Name LIKE N" & SearchSalesOrderCriteria.CreatorUser.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.ModUser.Trim <> String.Empty Then
                strAdditionalWhere += " AND g.Mem_Name LIKE N" & SearchSalesOrderCriteria.ModUser.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.SalesPerson.Trim <> String.Empty Then
                strAdditionalWhere += " AND h.Code LIKE N" & SearchSalesOrderCriteria.SalesPerson.SQLQuote & ""
            End If

            If IsDate(SearchSalesOrderCriteria.TxnDateFrom) = True AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo) = True Then
                If SearchSalesOrderCriteria.TxnDateFrom <> CDate("0:00:00") AndAlso SearchSalesOrderCriteria.TxnDateTo <> CDate("0:00:00") Then
                    strAdditionalWhere += " AND (a.ETA_DateTime >= '" & Format(SearchSalesOrderCriteria.TxnDateFrom, session.SQLdateFormat) & " 00:00:00'"
                    strAdditionalWhere += " AND a.ETA_DateTime <= '" & Format(SearchSalesOrderCriteria.TxnDateTo, session.SQLdateFormat) & " 23:59:59') "
                End If
            End If

            ' Code here is the return detail's Doc_no, while Doc_no and alter_status come from b.
            ' A search row therefore pairs a return document with its linked order.
            strSqlStatement.Append(" SELECT  distinct  d.Doc_no Code,b.Doc_no,b.Alter_4 alter_status, ")
            ' Amount is the return detail amount. OpenQty and ArrivalQty are read from the SO_PID
            ' order a, not from b.
            strSqlStatement.Append(" CONVERT(CHAR(10), b.ETA_DateTime, 103) DocDate,e.Code AccNo,e.Name Name,d.Amount Amount,b.Debtor_id,a.SalesOpenQty OpenQty, a.SalesArrivalqty ArrivalQty, ")
            strSqlStatement.Append(" f.Mem_Name CreatorUser, ")
            strSqlStatement.Append(" ISNULL(g.Mem_Name,'') LastModUser, ")
            strSqlStatement.Append(" b.post_date LastModifiedDate, ")
            strSqlStatement.Append(" '' SearchBy, ")
            strSqlStatement.Append(" ISNULL(b.Salesperson_Id,0) as SalesID, ")
            strSqlStatement.Append(" i.Description Status ")
            strSqlStatement.Append(" FROM " & gsDBPrefix & "SO AS b WITH (NOLOCK) ")
            strSqlStatement.Append(" LEFT OUTER JOIN " & gsDBPrefix & "Quote c WITH (NOLOCK) ON b.quote_id = c.id ")
            ' These two inner joins require a return detail row and a valid SO_PID order, so
            ' orders without returns never appear.
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "SOReturn_Detail AS d WITH (NOLOCK) ON b.id = d.SO_id ")
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "SO AS a WITH (NOLOCK) ON d.SO_PID = a.ID ")
            strSqlStatement.Append(" LEFT OUTER JOIN " & gsDBMainPrefix & "Debtor e WITH (NOLOCK) ON b.Debtor_id = e.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastermember f WITH (NOLOCK) ON a.CreatedById = f.mem_id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastermember g WITH (NOLOCK) ON a.LastModifiedById = g.mem_id ")
            strSqlStatement.Append(" LEFT JOIN " & gsDBMainPrefix & "Agent h WITH (NOLOCK) ON b.Agent_id = h.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.mastercode i WITH (NOLOCK) ON b.Status = i.code AND i.Type = 'SODocStatus' ")
            strSqlStatement.Append(" LEFT JOIN mastercode j WITH (NOLOCK) ON c.revision = j.code AND j.type = 'QuoteRevision' ")
            ' Only rows with an SOReturn record whose Status is 1 are kept, because of the inner
            ' join together with the o.Status = 1 condition in the WHERE clause.
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "SOReturn AS o WITH (NOLOCK) ON o.SO_id = b.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastercode as p WITH (NOLOCK) ON o.Alter_3 = p.Code and p.Description = 'Approve' ")
            ' The company filter applies to b, so a return is listed under the company of its
            ' linked order row.
            strSqlStatement.Append(" WHERE b.Company_id = " & company_id & " AND o.Status = 1")
            If strAdditionalWhere.Trim <> String.Empty Then
                strSqlStatement.Append(strAdditionalWhere)
            End If
            _oDB.OpenDB()
            daSOByRef.SelectCommand = New SqlCommand
            daSOByRef.SelectCommand.Connection = _oDB.DBConnection
            daSOByRef.SelectCommand.CommandText = strSqlStatement.ToString
            ' The result goes into the same SOByRef table name used by the other searches, so a
            ' caller can read any of the three results the same way.
            daSOByRef.Fill(dsSOByRef, "SOByRef")
            daSOByRef.Dispose()
            _oDB.CloseDB()
            strSqlStatement = Nothing
        Catch ex As Exception
            daSOByRef.Dispose()
            _oDB.CloseDB()
            strSqlStatement = Nothing
        End Try
        Return dsSOByRef
    End Function
    ''' <summary>
    ''' Searches orders that appear on invoice details. Each match is one distinct row per
    ''' combination of order, invoice detail amount and the quantities of the order linked from the
    ''' invoice header.
    ''' </summary>
    Public Function GetSalesOrderDetailByInvoice(ByVal company_id As Integer, ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria) As DataSet
        Dim daSOByRef As SqlDataAdapter = Nothing
        Dim dsSOByRef As DataSet = Nothing
        Dim strSqlStatement As StringBuilder = Nothing
        Try
            daSOByRef = New SqlDataAdapter
            dsSOByRef = New DataSet
            strSqlStatement = New StringBuilder
            Dim strAdditionalWhere As String = String.Empty

            If SearchSalesOrderCriteria.strInvoiceNo.Trim <> String.Empty Then
                ' The invoice number filter tests c.Doc_no on Invoice_Detail, not the invoice
                ' header q.
                strAdditionalWhere += " AND c.Doc_no= N" & SearchSalesOrderCriteria.strInvoiceNo.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strCustomer.Trim <> String.Empty Then
                ' This query gives its joins different aliases from the other two searches.
                ' Customer fields come from b, creator from r, modifier from t and salesperson
                ' from s, and the filters follow those aliases.
                strAdditionalWhere += " AND b.Code LIKE N" & SearchSalesOrderCriteria.strCustomer.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strSoNo.Trim <> String.Empty Then
                strAdditionalWhere += " AND a.Doc_no= N" & SearchSalesOrderCriteria.strSoNo.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.strStatus.Trim <> String.Empty Then
                strAdditionalWhere += " AND a.Status= N" & SearchSalesOrderCriteria.strStatus.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.CustomerName.Trim <> String.Empty Then
                strAdditionalWhere += " AND b.Name LIKE N" & SearchSalesOrderCriteria.CustomerName.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.CreatorUser.Trim <> String.Empty Then
                strAdditionalWhere += " AND r.Mem_Name LIKE N" & SearchSalesOrderCriteria.CreatorUser.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.ModUser.Trim <> String.Empty Then
                strAdditionalWhere += " AND t.Mem_Name LIKE N" & SearchSalesOrderCriteria.ModUser.SQLQuote & ""
            End If

            If SearchSalesOrderCriteria.SalesPerson.Trim <> String.Empty Then
                strAdditionalWhere += " AND s.Code LIKE N" & SearchSalesOrderCriteria.SalesPerson.SQLQuote & ""
            End If

            If IsDate(SearchSalesOrderCriteria.TxnDateFrom) = True AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo) = True Then
                If SearchSalesOrderCriteria.TxnDateFrom <> CDate("0:00:00") AndAlso SearchSalesOrderCriteria.TxnDateTo <> CDate("0:00:00") Then
                    strAdditionalWhere += " AND (a.ETA_DateTime >= '" & Format(SearchSalesOrderCriteria.TxnDateFrom, session.SQLdateFormat) & " 00:00:00'"
                    strAdditionalWhere += " AND a.ETA_DateTime <= '" & Format(SearchSalesOrderCriteria.TxnDateTo, session.SQLdateFormat) & " 23:59:59') "
                End If
            End If

            ' The query is wrapped as a derived table named MainTable so the DISTINCT result can
            ' be ordered by its Doc_no column from outside.
            strSqlStatement.Append(" SELECT * FROM (  ")
            strSqlStatement.Append(" SELECT  distinct a.Doc_no Code,a.Doc_no,a.Status alter_status, ")
            ' Amount is the invoice detail amount. OpenQty and ArrivalQty come from o, the order
            ' that the invoice header points to, which can differ from a, the order on the detail
            ' line.
            strSqlStatement.Append(" CONVERT(CHAR(10), a.ETA_DateTime, 103) DocDate,b.Code AccNo,b.Name Name,c.Amount Amount,a.Debtor_id,o.SalesOpenQty OpenQty, o.SalesArrivalqty ArrivalQty, ")
            strSqlStatement.Append(" r.Mem_Name CreatorUser, ")
            strSqlStatement.Append(" ISNULL(t.Mem_Name,'') LastModUser, ")
            strSqlStatement.Append(" a.post_date LastModifiedDate, ")
            strSqlStatement.Append(" '' SearchBy, ")
            strSqlStatement.Append(" ISNULL(a.Salesperson_Id,0) as SalesID, ")
            strSqlStatement.Append(" j.Description Status ")
            strSqlStatement.Append(" FROM " & gsDBPrefix & "SO AS a WITH (NOLOCK) ")
            strSqlStatement.Append(" LEFT OUTER JOIN " & gsDBPrefix & "Quote d WITH (NOLOCK) ON a.quote_id = d.ID ")
            strSqlStatement.Append(" LEFT OUTER JOIN " & gsDBMainPrefix & "Debtor b WITH (NOLOCK) ON a.Debtor_id = b.id ")
            ' Detail to header to order: c links to a by Sales_id, to q by invoice_id, and q links
            ' to o by Sales_id. All three joins are inner joins, so a row needs the full chain to
            ' exist.
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "Invoice_Detail AS c WITH (NOLOCK) ON c.Sales_id = a.ID ")
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "Invoice AS q WITH (NOLOCK) ON c.invoice_id = q.Id ")
            strSqlStatement.Append(" INNER JOIN " & gsDBPrefix & "SO o WITH (NOLOCK) ON q.Sales_id = o.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastermember r WITH (NOLOCK) ON a.CreatedById = r.mem_id ")
            strSqlStatement.Append(" LEFT JOIN " & gsDBMainPrefix & "Agent s WITH (NOLOCK) ON a.Agent_id = s.id ")
            strSqlStatement.Append(" LEFT JOIN dbo.Mastermember t WITH (NOLOCK) ON a.LastModifiedById = t.mem_id ")
            ' The status description join has no NOLOCK hint, unlike the other joins, so this
            ' table is read under the default locking.
            strSqlStatement.Append(" LEFT JOIN dbo.mastercode j ON a.Status = j.code AND j.TYPE = 'SODocStatus' ")
            strSqlStatement.Append(" WHERE a.Company_id = " & company_id & "")
            If strAdditionalWhere.Trim <> String.Empty Then
                strSqlStatement.Append(strAdditionalWhere)
            End If
            strSqlStatement.Append(" ) AS MainTable ")
            ' This is the only one of the three searches with an ORDER BY. It returns the newest
            ' document numbers first by descending Doc_no, while the other two leave row order to
            ' the server.
            strSqlStatement.Append(" ORDER BY MainTable.Doc_no DESC ")
            _oDB.OpenDB()
            daSOByRef.SelectCommand = New SqlCommand
            daSOByRef.SelectCommand.Connection = _oDB.DBConnection
            daSOByRef.SelectCommand.CommandText = strSqlStatement.ToString
            ' If the search fails, the catch below disposes the adapter, closes the connection and
            ' returns the DataSet anyway, in the same way as the other two searches.
            daSOByRef.Fill(dsSOByRef, "SOByRef")
            daSOByRef.Dispose()
            _oDB.CloseDB()
            strSqlStatement = Nothing
        Catch ex As Exception
            daSOByRef.Dispose()
            _oDB.CloseDB()
            strSqlStatement = Nothing
        End Try
        Return dsSOByRef
    End Function

End Class

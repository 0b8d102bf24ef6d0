' Runs an automatic picking as a fixed chain of steps, and searches three kinds of records:
' existing picking records, sales invoices and delivery orders. AutoPicking calls its helper steps
' in this order: consolidate sales detail, propose allocation, check stock, save and lock, then
' confirm. It stores the intermediate DataSets on the AutoPickingResult it receives and deletes
' temporary allocation rows whenever it leaves after the save step has started. The three search
' functions follow one pattern: each non-blank criterion adds a parameterised LIKE clause, a
' header query is built in a StringBuilder, and the rows are filled into a table named
' tblSalesPicking. Every method opens and closes the database through the shared DB field.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Shared database helper for every method here. Each method opens it with OpenDB and releases
    ''' it with CloseDB, so DB.DBConnection is only meant to be used between those calls.
    ''' </summary>
    Private DB As DBsetting

    ''' <summary>
    ''' Returns True only when all five steps succeed. _info is passed ByRef, so the caller sees the
    ''' DataSets stored on it even when a later step fails. A SqlException yields False after
    ''' cleanup, while any other exception type reaches the caller once Finally has closed the
    ''' connection.
    ''' </summary>
    Function AutoPicking(ByRef _info As AutoPickingResult) As Boolean
        Dim cmd As New SqlCommand
        Dim result As Boolean = True
        Try
            Dim dsTotal As DataSet = Nothing
            DB.OpenDB()
            ' Step one builds the consolidated detail; Copy puts a separate DataSet on _info
            ' rather than the local reference.
            dsTotal = AutoPickingConsolidateSalesDetail(_info)
            _info.dsTotalDetails = dsTotal.Copy

            Dim dsAlloc As DataSet = Nothing
            ' Step two computes the proposed allocation from _info, which by now already carries
            ' dsTotalDetails.
            dsAlloc = AutoPickingStockProposed(_info)
            _info.dsAlloc = dsAlloc.Copy

            ' When stock is short the method stops before any temporary table is touched, and
            ' Finally still closes the connection.
            If Not AutoPickingEnoughStockToTake(_info) Then
                Return False
            End If

            ' The connection is opened again and bound to cmd here; every cleanup statement below
            ' and in the Catch reuses this cmd and connection.
            DB.OpenDB()
            cmd.Connection = DB.DBConnection
            ' Clears this table's rows for the fixed user key before the save step runs, so rows
            ' left under that key by an earlier run are gone first.
            cmd.CommandText = "delete from tmp_tblSalesPickingDTL_autopicking_alloc where userid = ''"
            cmd.ExecuteNonQuery()

            ' If saving and locking fails, temporary allocated rows are deleted before False is
            ' returned.
            If Not AutoPickingSaveAndLock(_info) Then
                cmd.Connection = DB.DBConnection
                cmd.CommandText = "delete from tmp_tblSalesPickingDTL_autopicked_alloc where userid = ''  "
                cmd.ExecuteNonQuery()
                result = False
                Return False
            End If

            ' A failed confirmation deletes rows from the supply return temporary table, which is
            ' keyed on the _userid column instead of userid.
            If Not AutoPickingConfirmTxn(_info) Then
                cmd.Connection = DB.DBConnection
                cmd.CommandText = "delete from tmp_tblSupplyDTL_autopicking_return where _userid=''  "
                cmd.ExecuteNonQuery()
                result = False
                Return False
            End If

            ' On success the temporary allocated rows are cleared as well; cmd still holds the
            ' connection bound before the save step.
            cmd.CommandText = "delete from tmp_tblSalesPickingDTL_autopicked_alloc where userid='' "
            cmd.ExecuteNonQuery()

            result = True
        Catch ex As SqlException
            result = False
            ' The delete runs only if cmd was already bound, that is, if the failure came after
            ' the reopen. A SqlException raised in the first three steps leaves cmd.Connection as
            ' Nothing and skips the cleanup.
            If cmd.Connection IsNot Nothing Then
                cmd.CommandText = "delete from tmp_tblSalesPickingDTL_autopicked_alloc where userid = ''"
                cmd.ExecuteNonQuery()
            End If
        Finally
            DB.CloseDB()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Searches active picking records of one company and returns one row per picking with its
    ''' order number, customer, sales person, customer type, creator and modifier names and status.
    ''' Any exception is swallowed and the empty DataSet created at the start is returned, so a
    ''' failure looks the same to the caller as no matches.
    ''' </summary>
    Function GetSalesPickingDetailBySOReturn(ByVal company_id As Integer, ByVal SearchSalesPickingCriteria As SearchSalesPickingCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim str_sql As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            str_sql = New StringBuilder
            da.SelectCommand = New SqlCommand
            Dim strCriteria As String = String.Empty

            ' Each filter is added only when its field is non-blank after trimming. The untrimmed
            ' value goes in as a parameter and is wrapped in % on the server, so it matches
            ' anywhere in the column. For example, strSoNo "12" becomes sos.prefix_doc_no like
            ' '%12%'. A field holding Nothing throws at Trim and ends in the Catch.
            If SearchSalesPickingCriteria.strSOReturnNo.Trim <> String.Empty Then
                strCriteria &= " and v.prefix_doc_no like '%' + @strSOReturnNo + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strSOReturnNo", SearchSalesPickingCriteria.strSOReturnNo)
            End If

            If SearchSalesPickingCriteria.strCustomer.Trim <> String.Empty Then
                strCriteria &= " and c.customername like '%' + @strCustomer + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strCustomer", SearchSalesPickingCriteria.strCustomer)
            End If

            If SearchSalesPickingCriteria.strSoNo.Trim <> String.Empty Then
                strCriteria &= " and sos.prefix_doc_no like '%' + @strSoNo + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strSoNo", SearchSalesPickingCriteria.strSoNo)
            End If

            If SearchSalesPickingCriteria.strStatus.Trim <> String.Empty Then
                strCriteria &= " and v.status like '%' + @strStatus + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strStatus", SearchSalesPickingCriteria.strStatus)
            End If

            If SearchSalesPickingCriteria.CustomerName.Trim <> String.Empty Then
                ' This criterion is tested against the customer type name, using N literals so the
                ' pattern stays Unicode.
                strCriteria &= " and ct.customertypename like N'%' + @CustomerName + N'%' "
                da.SelectCommand.Parameters.AddWithValue("@CustomerName", SearchSalesPickingCriteria.CustomerName)
            End If

            If SearchSalesPickingCriteria.CreatorUser.Trim <> String.Empty Then
                ' Matches the stored creator id, not the employee name shown in the result;
                ' ModUser below works the same way.
                strCriteria &= " and v.useridcreate like '%' + @CreatorUser + '%' "
                da.SelectCommand.Parameters.AddWithValue("@CreatorUser", SearchSalesPickingCriteria.CreatorUser)
            End If

            If SearchSalesPickingCriteria.ModUser.Trim <> String.Empty Then
                strCriteria &= " and v.useridmod like '%' + @ModUser + '%' "
                da.SelectCommand.Parameters.AddWithValue("@ModUser", SearchSalesPickingCriteria.ModUser)
            End If

            If SearchSalesPickingCriteria.SalesPerson.Trim <> String.Empty Then
                strCriteria &= " and c.contactperson like '%' + @SalesPerson + '%' "
                da.SelectCommand.Parameters.AddWithValue("@SalesPerson", SearchSalesPickingCriteria.SalesPerson)
            End If

            ' The range is applied only when both ends parse as dates and neither equals the
            ' 1753-01-01 literal, which is treated as no date given. BETWEEN includes both ends.
            If IsDate(SearchSalesPickingCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesPickingCriteria.TxnDateTo) Then
                If SearchSalesPickingCriteria.TxnDateFrom <> "1753-01-01 00:00:00:000" AndAlso SearchSalesPickingCriteria.TxnDateTo <> "1753-01-01 00:00:00:000" Then
                    strCriteria &= " and v.TxnDate between @TxnDateFrom and @TxnDateTo  "
                    ' Both ends are sent as strings formatted with DATE_FORMAT, so SQL Server
                    ' converts them when comparing with TxnDate.
                    da.SelectCommand.Parameters.AddWithValue("@TxnDateFrom", Format(SearchSalesPickingCriteria.TxnDateFrom, DATE_FORMAT))
                    da.SelectCommand.Parameters.AddWithValue("@TxnDateTo", Format(SearchSalesPickingCriteria.TxnDateTo, DATE_FORMAT))
                End If
            End If

            ' DISTINCT collapses the repeated rows that the detail joins produce, because every
            ' selected column comes from header, order, customer or customer type tables.
            str_sql.Append("select distinct v.sales_picking_id, v.prefix_doc_no as 'UC Temp No', " &
                           "sos.prefix_doc_no as 'SO No', c.customername as 'Customer', " &
                           "c.contactperson as 'Sales Person', ct.customertypename as 'Customer Type(LBO)', ")
            ' A null user id shows as an empty string. Otherwise the name of the first employee
            ' whose useridaddress matches is shown, or NULL if no employee matches.
            str_sql.Append("N'Creator User'=(case when v.useridcreate is null then '' else (select top 1 empname from tblemployee where useridaddress=v.useridcreate) end), " &
                           "N'Modified User'=(case when v.useridmod is null then '' else (select top 1 empname from tblemployee where useridaddress=v.useridmod) end), " &
                           "v.status as 'Status' from tblSalesPicking v ")
            ' tblSalesOrder is joined twice on the same keys: so drives the customer join, and sos
            ' supplies the SO No column and its filter.
            str_sql.Append("left join tblSalesOrder so on v.so_id = so.so_id and v.company_id = so.company_id " &
                           "left join tblSalesOrder sos on v.so_id = sos.so_id and v.company_id = sos.company_id " &
                           "left join tblSalesOrderDTL sod on so.so_id = sod.so_id  ")
            str_sql.Append("left join tblCustomer c on so.customerid = c.customerid and so.company_id = c.company_id " &
                           "left join tblCustomerType ct on ct.customertypeid = c.customertypeid ")
            ' company_id is an Integer turned into text and concatenated rather than passed as a
            ' parameter. The c.isInactive test also drops rows whose left-joined customer is
            ' missing, because NULL fails the comparison.
            str_sql.Append("where v.isInactive = 0 and c.isInactive = 0 and v.company_id = " & CStr(company_id) & "")

            If Not strCriteria.Trim = String.Empty Then
                str_sql.Append(strCriteria)
            End If

            DB.OpenDB()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = str_sql.ToString
            ' All three searches fill a table named tblSalesPicking, so callers read the same
            ' table name whatever the source document.
            da.Fill(ds, "tblSalesPicking")
            da.Dispose()
            DB.CloseDB()
            str_sql = Nothing
        Catch ex As Exception
            da.Dispose()
            DB.CloseDB()
            str_sql = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Searches active sales invoices of one company that still have quantity to pick and no
    ''' picking marked Picked, one row per invoice. Errors are swallowed the same way, returning an
    ''' empty DataSet.
    ''' </summary>
    Function GetSalesPickingDetailByInvoice(ByVal company_id As Integer, ByVal SearchSalesPickingCriteria As SearchSalesPickingCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim str_sql As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            str_sql = New StringBuilder
            da.SelectCommand = New SqlCommand
            Dim strCriteria As String = String.Empty

            ' The number filter tests only the prefix column, while the displayed Invoice No joins
            ' prefix and number.
            If SearchSalesPickingCriteria.strInvoiceNo.Trim <> String.Empty Then
                strCriteria &= " and v.prefix_InvoiceNo like '%' + @strInvoiceNo + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strInvoiceNo", SearchSalesPickingCriteria.strInvoiceNo)
            End If

            If SearchSalesPickingCriteria.strCustomer.Trim <> String.Empty Then
                strCriteria &= " and c.customername like '%' + @strCustomer + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strCustomer", SearchSalesPickingCriteria.strCustomer)
            End If

            If SearchSalesPickingCriteria.strSoNo.Trim <> String.Empty Then
                strCriteria &= " and sos.prefix_doc_no like '%' + @strSoNo + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strSoNo", SearchSalesPickingCriteria.strSoNo)
            End If

            If SearchSalesPickingCriteria.strStatus.Trim <> String.Empty Then
                strCriteria &= " and v.status like '%' + @strStatus + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strStatus", SearchSalesPickingCriteria.strStatus)
            End If

            If SearchSalesPickingCriteria.CustomerName.Trim <> String.Empty Then
                strCriteria &= " and ct.customertypename like N'%' + @CustomerName + N'%' "
                da.SelectCommand.Parameters.AddWithValue("@CustomerName", SearchSalesPickingCriteria.CustomerName)
            End If

            If SearchSalesPickingCriteria.CreatorUser.Trim <> String.Empty Then
                strCriteria &= " and v.useridcreate like '%' + @CreatorUser + '%' "
                da.SelectCommand.Parameters.AddWithValue("@CreatorUser", SearchSalesPickingCriteria.CreatorUser)
            End If

            If SearchSalesPickingCriteria.ModUser.Trim <> String.Empty Then
                strCriteria &= " and v.useridmod like '%' + @ModUser + '%' "
                da.SelectCommand.Parameters.AddWithValue("@ModUser", SearchSalesPickingCriteria.ModUser)
            End If

            If SearchSalesPickingCriteria.SalesPerson.Trim <> String.Empty Then
                strCriteria &= " and c.contactperson like '%' + @SalesPerson + '%' "
                da.SelectCommand.Parameters.AddWithValue("@SalesPerson", SearchSalesPickingCriteria.SalesPerson)
            End If

            If IsDate(SearchSalesPickingCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesPickingCriteria.TxnDateTo) Then
                If SearchSalesPickingCriteria.TxnDateFrom <> "1753-01-01 00:00:00:000" AndAlso SearchSalesPickingCriteria.TxnDateTo <> "1753-01-01 00:00:00:000" Then
                    strCriteria &= " and v.TxnDate between @TxnDateFrom and @TxnDateTo  "
                    da.SelectCommand.Parameters.AddWithValue("@TxnDateFrom", Format(SearchSalesPickingCriteria.TxnDateFrom, DATE_FORMAT))
                    da.SelectCommand.Parameters.AddWithValue("@TxnDateTo", Format(SearchSalesPickingCriteria.TxnDateTo, DATE_FORMAT))
                End If
            End If

            ' Prefix and number are joined with " - ", for example prefix INV and number 0042 give
            ' "INV - 0042". Under SQL Server's default null handling, a NULL in either part makes
            ' the whole column NULL.
            str_sql.Append("select distinct v.sales_invoice_id, v.prefix_InvoiceNo + ' - ' + v.InvoiceNo as 'Invoice No', " &
                           "sos.prefix_doc_no as 'SO No', c.customername as 'Customer', " &
                           "c.contactperson as 'Sales Person', ct.customertypename as 'Customer Type(LBO)', ")
            str_sql.Append("N'Creator User'=(case when v.useridcreate is null then '' else (select top 1 empname from tblemployee where useridaddress=v.useridcreate) end), " &
                           "N'Modified User'=(case when v.useridmod is null then '' else (select top 1 empname from tblemployee where useridaddress=v.useridmod) end), ")
            str_sql.Append("v.status as 'Status' from tblSalesInvoice v ")
            str_sql.Append("left join tblSalesOrder so on v.so_id = so.so_id and v.company_id = so.company_id " &
                           "left join tblSalesInvoiceDTL vdtl on v.sales_invoice_id = vdtl.sales_invoice_id  ")
            ' The product and unit joins add no selected columns; DISTINCT removes the duplicate
            ' rows they can create.
            str_sql.Append("left join tblproduct p on vdtl.product_id=p.product_id  " &
                           "left join tblUnitMeasure u on u.uom=p.uom")
            str_sql.Append(" left join tblCustomer c on so.customerid = c.customerid and so.company_id = c.company_id " &
                           " left join tblCustomerType ct on ct.customertypeid = c.customertypeid " &
                           " left join tblSalesOrder sos on v.order_id=sos.order_id  ")
            str_sql.Append("where v.isInactive = 0 and c.isInactive = 0 and v.company_id = " & CStr(company_id) & "")
            str_sql.Append(" and v.isInactive = 0 ")

            If Not strCriteria.Trim = String.Empty Then
                str_sql.Append(strCriteria)
            End If
            ' Keeps an invoice when at least one detail line's QuantityInWH differs from its
            ' quantity. Example: lines (quantity 5, in WH 5) and (quantity 3, in WH 1) keep the
            ' invoice through the second line, but if every line matched it would drop out. An
            ' invoice with no detail lines also drops out, since the NULL comparison fails.
            str_sql.Append(" and VDTL.QuantityInWH <> VDTL.quantity ")
            ' Hides invoices that already have an active picking with status Picked; an active
            ' picking in any other status leaves the invoice listed.
            str_sql.Append(" and not exists(select 'x' from tblSalesPicking where voucher_id = v.sales_invoice_id and isinactive = 0 and [status]='Picked')")

            DB.OpenDB()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = str_sql.ToString
            da.Fill(ds, "tblSalesPicking")
            da.Dispose()
            DB.CloseDB()
            str_sql = Nothing
        Catch ex As Exception
            da.Dispose()
            DB.CloseDB()
            str_sql = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Searches active delivery orders of one company that have no active picking yet, one row per
    ''' order with the number shown as prefix - number. The filters, user columns and error handling
    ''' match the other two searches.
    ''' </summary>
    Function GetSalesPickingDetailByDeliveryOrder(ByVal company_id As Integer, ByVal SearchSalesPickingCriteria As SearchSalesPickingCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim str_sql As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            str_sql = New StringBuilder
            da.SelectCommand = New SqlCommand
            Dim strCriteria As String = String.Empty

            ' The number filter tests only the prefix column, not the combined value shown in DO
            ' No.
            If SearchSalesPickingCriteria.strDONO.Trim <> String.Empty Then
                strCriteria &= " and v.prefix_DONO like '%' + @strDONO + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strDONO", SearchSalesPickingCriteria.strDONO)
            End If

            If SearchSalesPickingCriteria.strCustomer.Trim <> String.Empty Then
                strCriteria &= " and c.customername like '%' + @strCustomer + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strCustomer", SearchSalesPickingCriteria.strCustomer)
            End If

            If SearchSalesPickingCriteria.strSoNo.Trim <> String.Empty Then
                strCriteria &= " and sos.prefix_doc_no like '%' + @strSoNo + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strSoNo", SearchSalesPickingCriteria.strSoNo)
            End If

            If SearchSalesPickingCriteria.strStatus.Trim <> String.Empty Then
                strCriteria &= " and v.status like '%' + @strStatus + '%' "
                da.SelectCommand.Parameters.AddWithValue("@strStatus", SearchSalesPickingCriteria.strStatus)
            End If

            If SearchSalesPickingCriteria.CustomerName.Trim <> String.Empty Then
                strCriteria &= " and ct.customertypename like N'%' + @CustomerName + N'%' "
                da.SelectCommand.Parameters.AddWithValue("@CustomerName", SearchSalesPickingCriteria.CustomerName)
            End If

            If SearchSalesPickingCriteria.CreatorUser.Trim <> String.Empty Then
                strCriteria &= " and v.useridcreate like '%' + @CreatorUser + '%' "
                da.SelectCommand.Parameters.AddWithValue("@CreatorUser", SearchSalesPickingCriteria.CreatorUser)
            End If

            If SearchSalesPickingCriteria.ModUser.Trim <> String.Empty Then
                strCriteria &= " and v.useridmod like '%' + @ModUser + '%' "
                da.SelectCommand.Parameters.AddWithValue("@ModUser", SearchSalesPickingCriteria.ModUser)
            End If

            If SearchSalesPickingCriteria.SalesPerson.Trim <> String.Empty Then
                strCriteria &= " and c.contactperson like '%' + @SalesPerson + '%' "
                da.SelectCommand.Parameters.AddWithValue("@SalesPerson", SearchSalesPickingCriteria.SalesPerson)
            End If

            If IsDate(SearchSalesPickingCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesPickingCriteria.TxnDateTo) Then
                If SearchSalesPickingCriteria.TxnDateFrom <> "1753-01-01 00:00:00:000" AndAlso SearchSalesPickingCriteria.TxnDateTo <> "1753-01-01 00:00:00:000" Then
                    strCriteria &= " and v.TxnDate between @TxnDateFrom and @TxnDateTo  "
                    da.SelectCommand.Parameters.AddWithValue("@TxnDateFrom", Format(SearchSalesPickingCriteria.TxnDateFrom, DATE_FORMAT))
                    da.SelectCommand.Parameters.AddWithValue("@TxnDateTo", Format(SearchSalesPickingCriteria.TxnDateTo, DATE_FORMAT))
                End If
            End If

            str_sql.Append("select distinct v.delivery_order_id, v.prefix_dono + ' - ' + v.dono as 'DO No', " &
                           "sos.prefix_doc_no as 'SO No', c.customername as 'Customer', " &
                           "c.contactperson as 'Sales Person', ct.customertypename as 'Customer Type(LBO)', ")
            str_sql.Append("N'Creator User'=(case when v.useridcreate is null then '' else (select top 1 empname from tblemployee where useridaddress=v.useridcreate) end), " &
                           "N'Modified User'=(case when v.useridmod is null then '' else (select top 1 empname from tblemployee where useridaddress=v.useridmod) end), ")
            str_sql.Append("v.status as 'Status' from tblDeliveryOrder v ")
            ' The order detail and delivery detail joins select nothing; they only multiply rows,
            ' which DISTINCT then removes.
            str_sql.Append("left join tblSalesOrder so on v.so_id = so.so_id and v.company_id = so.company_id " &
                           "left join tblSalesOrderDTL sod on so.so_id = sod.so_id  ")
            str_sql.Append("left join tblDeliveryOrderDTL vdtl on v.delivery_order_id = vdtl.delivery_order_id  ")
            str_sql.Append("left join tblCustomer c on so.customerid = c.customerid and so.company_id = c.company_id " &
                           "left join tblCustomerType ct on ct.customertypeid = c.customertypeid " &
                           "left join tblSalesOrder sos on v.order_id=sos.order_id  ")
            str_sql.Append("where v.isInactive = 0 and c.isInactive = 0 and v.company_id = " & CStr(company_id) & "")

            If Not strCriteria.Trim = String.Empty Then
                str_sql.Append(strCriteria)
            End If

            ' Unlike the invoice search, any active picking for the delivery order hides it,
            ' whatever that picking's status.
            str_sql.Append(" and not exists(select 'x' from tblSalesPicking where voucher_id = v.delivery_order_id and isinactive = 0)")

            DB.OpenDB()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = str_sql.ToString
            da.Fill(ds, "tblSalesPicking")
            da.Dispose()
            DB.CloseDB()
            str_sql = Nothing
        Catch ex As Exception
            da.Dispose()
            DB.CloseDB()
            str_sql = Nothing
        End Try
        Return ds
    End Function

End Class

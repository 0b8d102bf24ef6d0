' Reads sales delivery order data and answers invoicing questions about it, all by building SQL
' text and running it against SQL Server through a DBsetting holder. Each method opens that
' holder's connection, then either fills a DataSet with a SqlDataAdapter or reads one value with
' ExecuteScalar, and closes the connection before returning. The instance search method uses the
' objDBSetting field, while the Shared checks and the lookup list use a DBsetting passed in by the
' caller. Neither the SQL text nor the adapters are reused across calls; each method builds its
' own.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors
Imports System.Math

Partial Public Class clsNewSalesDeliveryOrder

    ''' <summary>
    ''' Connection holder used only by GetSalesDeliveryOrderDetail; it is opened before the fill and
    ''' closed on both the success and the exception paths.
    ''' </summary>
    Private objDBSetting As DBsetting

#Region "Sales Delivery Order"

    ''' <summary>
    ''' Returns header rows for the company's delivery orders that match every non-blank criterion,
    ''' in a DataSet table named "GS_NEW_SA_DO_DETAIL" even though each row is an order header. Any
    ''' exception is caught and the DataSet is returned as it stands, so a failed query gives back
    ''' whatever was filled, usually no rows.
    ''' </summary>
    Public Function GetSalesDeliveryOrderDetail(ByVal company_id As Integer, SearchSalesDeliveryOrderCriteria As SearchSalesDeliveryOrderCriteria) As DataSet
        Dim daDOList As SqlDataAdapter = Nothing
        Dim rtDOList As DataSet = Nothing
        Dim strSQL As System.Text.StringBuilder = Nothing

        Try
            ' Every fragment starts with " AND ", so any mix of fragments can be appended directly
            ' after the company_id condition in the WHERE clause.
            Dim strCriteria As String = String.Empty

            daDOList = New SqlDataAdapter()
            rtDOList = New DataSet()
            strSQL = New System.Text.StringBuilder()

            ' Trim is called on each criteria string, so none may be Nothing; a blank or
            ' whitespace-only value adds no filter, and a filled one becomes a LIKE '%value%'
            ' substring match on the value returned by modGeneral.ParseString.
            If SearchSalesDeliveryOrderCriteria.strSoNo.Trim() <> String.Empty Then
                strCriteria &= " AND (dbo.GS_NEW_SA_DO.so_no LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.strSoNo) & "%')"
            End If

            If SearchSalesDeliveryOrderCriteria.strCustomer.Trim() <> String.Empty Then
                strCriteria &= " AND (dbo.GS_NEW_SA_DO.cust_code LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.strCustomer) & "%')"
            End If

            If SearchSalesDeliveryOrderCriteria.strDoNo.Trim() <> String.Empty Then
                strCriteria &= " AND (dbo.GS_NEW_SA_DO.do_no LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.strDoNo) & "%')"
            End If

            If SearchSalesDeliveryOrderCriteria.strStatus.Trim() <> String.Empty Then
                strCriteria &= " AND (dbo.GS_NEW_SA_DO.do_status_desc LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.strStatus) & "%')"
            End If

            If SearchSalesDeliveryOrderCriteria.CustomerName.Trim() <> String.Empty Then
                strCriteria &= " AND dbo.GS_CUST_MASTER.cust_name LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.CustomerName) & "%'"
            End If

            If SearchSalesDeliveryOrderCriteria.CreatorUser.Trim() <> String.Empty Then
                strCriteria &= " AND dbo.GS_NEW_SA_DO.create_user LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.CreatorUser) & "%'"
            End If

            If SearchSalesDeliveryOrderCriteria.ModUser.Trim() <> String.Empty Then
                strCriteria &= " AND dbo.GS_NEW_SA_DO.mod_user LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.ModUser) & "%'"
            End If

            ' Matches on the joined employee name; because the join is outer, orders with no
            ' salesperson have a NULL emp_name and drop out once this filter is set.
            If SearchSalesDeliveryOrderCriteria.SalesPerson.Trim() <> String.Empty Then
                strCriteria &= " AND dbo.GS_EMPLOYEE_MASTER.emp_name LIKE '%" & modGeneral.ParseString(SearchSalesDeliveryOrderCriteria.SalesPerson) & "%'"
            End If

            'Search Transaction Date From Value
            If IsDate(SearchSalesDeliveryOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesDeliveryOrderCriteria.TxnDateTo) Then
                ' The range is added only when both bounds are dates and neither equals 1 Jan
                ' 1900; one bound alone filters nothing. The From day starts at 00:00:00 and the
                ' To day ends at 23:59:59, so From 1 Mar To 3 Mar keeps every order dated on any
                ' of those three days.
                If SearchSalesDeliveryOrderCriteria.TxnDateFrom <> CDate("01/01/1900") AndAlso SearchSalesDeliveryOrderCriteria.TxnDateTo <> CDate("01/01/1900") Then
                    strCriteria &= " AND dbo.GS_NEW_SA_DO.do_date BETWEEN CONVERT(DATETIME,'" & Format(SearchSalesDeliveryOrderCriteria.TxnDateFrom, modGeneral.SQLDateFormat) & " 00:00:00',102) AND CONVERT(DATETIME,'" & Format(SearchSalesDeliveryOrderCriteria.TxnDateTo, modGeneral.SQLDateFormat) & " 23:59:59',102)"
                End If
            End If


            'build sql statement
            strSQL.Append(" SELECT  dbo.GS_NEW_SA_DO.so_no, dbo.GS_NEW_SA_DO.do_date,dbo.GS_NEW_SA_DO.do_no,dbo.GS_NEW_SA_DO.cust_code,dbo.GS_CUST_MASTER.cust_name, " & _
                " 	dbo.GS_NEW_SA_DO.expect_date,dbo.GS_NEW_SA_DO.salesperson_id,dbo.GS_EMPLOYEE_MASTER.emp_name, " & _
                " 	dbo.GS_NEW_SA_DO.mtd_code,dbo.GS_PAY_METHOD.mtd_desc,dbo.GS_NEW_SA_DO.ref_no, " & _
                " 	dbo.GS_NEW_SA_DO.curr_code,dbo.GS_NEW_SA_DO.curr_rate,dbo.GS_NEW_SA_DO.std_curr_code,dbo.GS_NEW_SA_DO.std_curr_rate, " & _
                " 	dbo.GS_NEW_SA_DO.ship_via,dbo.GS_NEW_SA_DO.incoterms,dbo.GS_NEW_SA_DO.tag, " & _
                " 	dbo.GS_NEW_SA_DO.total_amt_before_discount + dbo.GS_NEW_SA_DO.disc_amt as total_amt_before_discount, " & _
                " 	dbo.GS_NEW_SA_DO.disc_amt,dbo.GS_NEW_SA_DO.sub_total_local, " & _
                " 	dbo.GS_NEW_SA_DO.total_amt_local,dbo.GS_NEW_SA_DO.total_before_gst_amt_local, ")
            ' The address lines are joined with +, so under SQL Server's default NULL handling one
            ' NULL line makes BilltoAddress NULL; BillTo is cast to VARCHAR(100), cutting longer
            ' text. tax_code is the tax code of the detail row with the highest tax_rate among
            ' detail rows sharing b's do_no. The earlier append returns total_amt_before_discount
            ' as the stored amount plus disc_amt.
            strSQL.Append(" 	CustBillMaster.cust_billing_address1 + ' ' + " & _
                " 	CustBillMaster.cust_billing_address2 + ' ' + " & _
                " 	CustBillMaster.cust_billing_address3 + ' ' + " & _
                " 	CustBillMaster.cust_billing_address4 as BilltoAddress, " & _
                " 	CAST(CustBillMaster.cust_name + '-' + dbo.GS_NEW_SA_DO.cust_code AS VARCHAR(100)) as BillTo, " & _
                " 	d.deli_to as DeliverTo, " & _
                " 	dbo.GS_NEW_SA_DO.remark,dbo.GS_NEW_SA_DO.gst_claim_tag,dbo.GS_NEW_SA_DO.emp_claim_tag," & _
                " 	dbo.GS_NEW_SA_DO.proj_code,dbo.GS_NEW_SA_DO.dept_code, " & _
                "     dbo.GS_NEW_SA_DO.manual_tax_tag,dbo.GS_NEW_SA_DO.total_manual_tax_amt, " & _
                " 	(Select tax_code From dbo.GS_PO_TAX_MASTER Where tax_id = ( SELECT  top 1 tax_id  " & _
                " 	FROM    GS_NEW_SA_DO_DETAIL where do_no = b.do_no order by tax_rate desc)) as tax_code, " & _
                " 	dbo.GS_NEW_SA_DO.gst_tax_code, " & _
                " 	dbo.GS_NEW_SA_DO.tax_calc_method_tag, ")
            ' INVPoQTY compares each detail line's do_qty with the item_qty summed per item, do_no
            ' and revision in GS_NEW_DELI_ORDER_DETAIL. It is COMPLETED when every line matches
            ' and at least one delivered sum exists, ACTIVE when the totals differ and something
            ' was delivered, and PENDING otherwise. Example: lines of 10 and 5 with 10 and nothing
            ' delivered give a mismatch count of 1 and totals of 15 against 10, so the result is
            ' ACTIVE.
            strSQL.Append(" 	dbo.GS_NEW_SA_DO.create_user,dbo.GS_NEW_SA_DO.create_date,dbo.GS_NEW_SA_DO.mod_user,dbo.GS_NEW_SA_DO.mod_date, " & _
                " 	(Select curr_desc From GS_CURRENCY_CODE_MASTER Where curr_code=dbo.GS_NEW_SA_DO.curr_code) as curr_desc, " & _
                " 	dbo.GS_NEW_SA_DO.process_status, " & _
                " 	dbo.GS_NEW_SA_DO.do_status_id,dbo.GS_NEW_SA_DO.do_status_desc,dbo.GS_NEW_SA_DO.default_info_tag,dbo.GS_NEW_SA_DO.default_info1, " & _
                " 	dbo.GS_NEW_SA_DO.default_info2,dbo.GS_NEW_SA_DO.default_info3,dbo.GS_NEW_SA_DO.default_info4, " & _
                " 	dbo.GS_NEW_SA_DO.default_info5,dbo.GS_NEW_SA_DO.default_info6,dbo.GS_NEW_SA_DO.default_info7,dbo.GS_NEW_SA_DO.default_info8 " & _
                " ,(SELECT   CASE WHEN SUM(CASE WHEN do_qty = doqty.doqty THEN 0 ELSE 1 END) = 0 AND count(doqty.doqty) <> 0 THEN " & _
                " 	'COMPLETED' WHEN SUM(do_qty) <> SUM(ISNULL(doqty.doqty,0)) AND  SUM(ISNULL(doqty.doqty,0)) <> 0  THEN 'ACTIVE' ELSE " & _
                " 	'PENDING' END AS [Description] FROM    dbo.GS_NEW_SA_DO_DETAIL left JOIN " & _
                " 	(select itemcode, do_no, do_revision, SUM(item_qty) AS DoQty  " & _
                " 	FROM dbo.GS_NEW_DELI_ORDER_DETAIL  GROUP BY itemcode,do_no,do_revision) AS doqty  ON dbo.GS_NEW_SA_DO_DETAIL.itemcode = doqty.itemcode  " & _
                " 	AND dbo.GS_NEW_SA_DO_DETAIL.do_no = doqty.do_no AND " & _
                " 	dbo.GS_NEW_SA_DO_DETAIL.do_revision = doqty.do_revision  WHERE   (dbo.GS_NEW_SA_DO_DETAIL.do_no = b.do_no )) AS INVPoQTY ")
            ' Rows come from headers whose do_revision is some row a's next_revision_no, joined to
            ' b, the revision of a's do_no with the highest value among each process_id's latest
            ' revision; tax_code, DeliverTo and INVPoQTY are taken from b. The d subquery keeps
            ' one deli_to row per do_no and do_revision through ROW_NUMBER, so the join adds no
            ' extra rows.
            strSQL.Append(" FROM  dbo.GS_NEW_SA_DO  " & _
                " INNER JOIN dbo.GS_NEW_SA_DO AS a ON dbo.GS_NEW_SA_DO.do_revision = a.next_revision_no " & _
                " INNER JOIN dbo.GS_NEW_SA_DO as b on b.do_no=a.do_no And b.do_revision=( " & _
                " Select MAX(do_revision) from dbo.GS_NEW_SA_DO AS c where c.do_no=a.do_no " & _
                " And do_revision in (select max(t.do_revision) AS maxRevision from dbo.GS_NEW_SA_DO AS t " & _
                " where t.do_no=c.do_no group by t.process_id))  LEFT OUTER JOIN dbo.GS_PAY_METHOD ON " & _
                " dbo.GS_NEW_SA_DO.mtd_code = dbo.GS_PAY_METHOD.mtd_code LEFT OUTER JOIN dbo.GS_CUST_MASTER AS CustBillMaster ON " & _
                " dbo.GS_NEW_SA_DO.cust_code = CustBillMaster.cust_code LEFT OUTER JOIN dbo.GS_EMPLOYEE_MASTER ON dbo.GS_NEW_SA_DO.salesperson_id = dbo.GS_EMPLOYEE_MASTER.emp_id " & _
                " LEFT OUTER JOIN (" & _
                " SELECT        do_no,do_revision, deli_to" & _
                " FROM (SELECT   do_no, do_revision, deli_to, ROW_NUMBER() OVER (PARTITION BY   do_no,do_revision ORDER BY  do_no ASC) AS seqno  " & _
                "    FROM            dbo.GS_NEW_DELI_ORDER " & _
                " ) AS aa " & _
                " WHERE        seqno = 1)d on d.do_no=b.do_no and d.do_revision=b.do_revision ")
            ' company_id is an Integer, so it is written straight into the text; the optional
            ' criteria follow it.
            strSQL.Append(" WHERE     dbo.GS_NEW_SA_DO.company_id = " & company_id & "")

            If strCriteria.Trim() <> String.Empty Then
                strSQL.Append(strCriteria)
            End If

            ' Opening the connection first is required because the command is bound to
            ' objDBSetting.DBConnection before Fill runs.
            objDBSetting.OpenDB()
            daDOList.SelectCommand = New SqlCommand()
            daDOList.SelectCommand.Connection = objDBSetting.DBConnection
            daDOList.SelectCommand.CommandText = strSQL.ToString
            daDOList.Fill(rtDOList, "GS_NEW_SA_DO_DETAIL")
            daDOList.Dispose()
            objDBSetting.CloseDB()
            strSQL = Nothing

        Catch ex As Exception
            ' The same cleanup runs here as on success, so the connection is closed whatever the
            ' outcome.
            daDOList.Dispose()
            objDBSetting.CloseDB()
            strSQL = Nothing
        End Try

        Return rtDOList
    End Function

    ''' <summary>
    ''' Looks in GS_NEW_DELI_ORDER, within the company, for a row whose do_no_revision or do_no
    ''' equals the given value. It returns True when Common.GetInteger of the first do_no_revision
    ''' found is above zero. A SqlException returns True, so a failed check reads as already
    ''' converted; other exceptions propagate after the Finally closes the connection.
    ''' </summary>
    Public Shared Function IsDeliveryOrderAlreadyConvertToinvoiceBefore(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal StrDeliveryOrderRevision As String) As Boolean

        IsDeliveryOrderAlreadyConvertToinvoiceBefore = False
        Try
            dbconn.OpenDB()

            Dim dsCount As New DataSet
            Dim daGetCount As New SqlDataAdapter
            daGetCount.SelectCommand = New SqlCommand
            daGetCount.SelectCommand.Connection = dbconn.DBConnection()
            daGetCount.SelectCommand.CommandType = CommandType.Text

            daGetCount.SelectCommand.CommandText = "Select distinct Top 1 do_no_revision from GS_NEW_DELI_ORDER where (do_no_revision=@do_revision or do_no=@do_revision)" & _
                " and company_id=" & company_id & ""
            ' Nothing is replaced by an empty string so the parameter always carries a value.
            daGetCount.SelectCommand.Parameters.AddWithValue("@do_revision", If(StrDeliveryOrderRevision, String.Empty))

            If Common.GetInteger(daGetCount.SelectCommand.ExecuteScalar()) > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As SqlException
            dbconn.CloseDB()
            Return True
        Finally
            dbconn.CloseDB()
        End Try

    End Function

    'check is the delivery order fully invoice
    Public Shared Function IsDeliveryOrderFullyInvoice(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal StrDeliveryOrderRevision As String) As Boolean
        ' Decides whether everything delivered against a delivery order revision has been
        ' invoiced, by counting groups whose delivered quantity exceeds their invoiced quantity; a
        ' count of zero means fully invoiced. Matching runs on toitemdet item numbers when the
        ' previous revision has detail rows, and on do_no otherwise. A SqlException returns True.
        Try
            dbconn.OpenDB()

            Dim dsCheckInv As New DataSet
            Dim daCheckInv As New SqlDataAdapter
            daCheckInv.SelectCommand = New SqlCommand
            daCheckInv.SelectCommand.Connection = dbconn.DBConnection()
            daCheckInv.SelectCommand.CommandType = CommandType.Text
            ' Collects the item_no values of the detail rows belonging to the revision named as
            ' previous_revision_no by the given revision's header.
            daCheckInv.SelectCommand.CommandText = "select item_no from GS_NEW_SA_DO_DETAIL where do_revision in (select previous_revision_no from GS_NEW_SA_DO where do_revision=@do_revision)"
            daCheckInv.SelectCommand.Parameters.AddWithValue("@do_revision", If(StrDeliveryOrderRevision, String.Empty))
            daCheckInv.Fill(dsCheckInv, "GS_NEW_SA_DO_DETAIL")

            Dim StrTempListDODetail As String
            Dim iCounter As Integer

            ' When there is no previous revision with detail rows, the check falls back to
            ' matching on the order's do_no instead.
            If dsCheckInv.Tables("GS_NEW_SA_DO_DETAIL").Rows.Count = 0 Then
                dsCheckInv = Nothing
                dsCheckInv = New DataSet()

                daCheckInv.SelectCommand.CommandText = "select do_no from GS_NEW_SA_DO where do_revision=@do_revision"
                daCheckInv.Fill(dsCheckInv, "GS_NEW_SA_DO")

                StrTempListDODetail = String.Empty
                ' Builds a placeholder list with one parameter per header row; two rows give
                ' "@do_no0,@do_no1". The earlier @do_revision parameter stays on the command,
                ' unused by the new text.
                For iCounter = 0 To dsCheckInv.Tables("GS_NEW_SA_DO").Rows.Count - 1
                    If iCounter <> 0 Then
                        StrTempListDODetail = StrTempListDODetail & ","
                    End If

                    StrTempListDODetail = StrTempListDODetail & "@do_no" & iCounter.ToString()
                    daCheckInv.SelectCommand.Parameters.AddWithValue("@do_no" & iCounter.ToString(), dsCheckInv.Tables("GS_NEW_SA_DO").Rows(iCounter)("do_no"))
                Next


                ' Delivered item_qty is summed per do_no, toitemdet and item code, and invoiced
                ' item_order_qty is summed per deli_do_no and item code. Example: 10 delivered and
                ' 6 invoiced leave a balance of 4, which is counted. The company filter here uses
                ' modGeneral.CurrentCompanyID, not the company_id argument.
                daCheckInv.SelectCommand.CommandText = "select count(*) from " & _
                        "(select DorDL.do_no,DorDL.itemcode,sum(DorDL.item_qty) as item_order_qty ,isnull(Dn_DL.item_order_qty,0) as invoice_qty ,sum(DorDL.item_qty)-isnull(Dn_DL.item_order_qty,0) as virtual_balance_qty " & _
                        "from GS_NEW_DELI_ORDER_DETAIL as DorDL LEFT OUTER JOIN " & _
                        "(select deli_do_no,item_code,sum(item_order_qty) as item_order_qty  from dbo.GS_INVOICE_DETAIL " & _
                        "group by item_code,deli_do_no ) " & _
                        "as Dn_DL ON DorDL.itemcode = Dn_DL.item_code and " & _
                        "DorDL.do_no = Dn_DL.deli_do_no" & _
                        " where DorDL.do_no in (" & StrTempListDODetail & ") and DorDL.company_id=" & modGeneral.CurrentCompanyID & " " & _
                        "group by DorDL.do_no,toitemdet,DorDL.itemcode,Dn_DL.item_order_qty) as do_balance " & _
                   " where do_balance.virtual_balance_qty>0"

            Else

                StrTempListDODetail = String.Empty

                ' Each item_no is passed as a string parameter named @item0, @item1 and so on, in
                ' row order, to fill the IN list.
                For iCounter = 0 To dsCheckInv.Tables("GS_NEW_SA_DO_DETAIL").Rows.Count - 1
                    If iCounter <> 0 Then
                        StrTempListDODetail = StrTempListDODetail & ","
                    End If

                    StrTempListDODetail = StrTempListDODetail & "@item_no" & iCounter.ToString()
                    daCheckInv.SelectCommand.Parameters.AddWithValue("@item_no" & iCounter.ToString(), dsCheckInv.Tables("GS_NEW_SA_DO_DETAIL").Rows(iCounter)("item_no").ToString())
                Next

                ' The parameters already hold the item numbers, so the DataSet is no longer
                ' needed.
                dsCheckInv = Nothing

                ' Invoice quantities are grouped by do_toitemdet and item_code and matched to
                ' delivery lines on toitemdet, so balances are per delivered item line rather than
                ' per order.
                daCheckInv.SelectCommand.CommandText = "select count(*) from " & _
                      "(select DorDL.do_no,DorDL.itemcode,sum(DorDL.item_qty) as item_order_qty ,isnull(Dn_DL.item_order_qty,0) as invoice_qty ,sum(DorDL.item_qty)-isnull(Dn_DL.item_order_qty,0) as virtual_balance_qty " & _
                      "from GS_NEW_DELI_ORDER_DETAIL as DorDL LEFT OUTER JOIN " & _
                      "(select do_toitemdet as deli_toitemdet,item_code,sum(item_order_qty) as item_order_qty  from dbo.GS_INVOICE_DETAIL " & _
                      "group by item_code,do_toitemdet ) " & _
                      "as Dn_DL ON DorDL.itemcode = Dn_DL.item_code and " & _
                      "DorDL.toitemdet = Dn_DL.deli_toitemdet" & _
                      " where DorDL.toitemdet in (" & StrTempListDODetail & ") and DorDL.company_id=" & modGeneral.CurrentCompanyID & " " & _
                      "group by DorDL.do_no,toitemdet,DorDL.itemcode,Dn_DL.item_order_qty) as do_balance " & _
                   " where do_balance.virtual_balance_qty>0"


            End If

            ' ExecuteScalar returns the number of groups with a positive balance; zero means
            ' nothing is left to invoice.
            If CInt(daCheckInv.SelectCommand.ExecuteScalar()) = 0 Then
                dbconn.CloseDB()
                daCheckInv.Dispose()
                Return True
            End If

            dbconn.CloseDB()
            daCheckInv.Dispose()
            Return False

        Catch ex As SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Lists outstanding delivery orders for the company (outstanding_tag 'Y'), newest do_date
    ''' first, in table "GS_NEW_SA_DO". The inner joins leave out headers that have no detail rows
    ''' or whose cust_code has no customer master row. A NULL expect_date is returned as 1 Jan 1900
    ''' in delivery_date. On an exception the DataSet is returned as it stands.
    ''' </summary>
    Public Shared Function Lookup_DeliveryOrder_List(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet


        Dim daDOlist As SqlDataAdapter = Nothing
        Dim rtDOlist As DataSet = Nothing
        Dim searchsql As System.Text.StringBuilder = Nothing

        Try
            daDOlist = New SqlDataAdapter
            rtDOlist = New DataSet
            searchsql = New System.Text.StringBuilder

            ' DISTINCT is needed because joining the detail table repeats each header once per
            ' detail line.
            searchsql.Append("SELECT distinct dbo.GS_NEW_SA_DO_DETAIL.do_no," & _
                "dbo.GS_NEW_SA_DO_DETAIL.do_revision,GS_NEW_SA_DO.do_date," & _
                "isnull(GS_NEW_SA_DO.expect_date,'01/01/1900') as delivery_date,")
            searchsql.Append("CustBillMaster.cust_name  + '-' +" & _
                "dbo.GS_NEW_SA_DO.cust_code AS [company_name]" & _
                " FROM dbo.GS_NEW_SA_DO_DETAIL INNER JOIN" & _
                " dbo.GS_NEW_SA_DO" & _
                " ON dbo.GS_NEW_SA_DO_DETAIL.do_no = dbo.GS_NEW_SA_DO.do_no" & _
                " And dbo.GS_NEW_SA_DO_DETAIL.do_revision = dbo.GS_NEW_SA_DO.do_revision")
            searchsql.Append(" INNER JOIN dbo.GS_CUST_MASTER AS CustBillMaster ON" & _
                " dbo.GS_NEW_SA_DO.cust_code = CustBillMaster.cust_code")
            searchsql.Append(" where dbo.GS_NEW_SA_DO.outstanding_tag='Y' and" & _
                " dbo.GS_NEW_SA_DO.company_id = " & company_id & " ORDER BY do_date desc")

            dbset.OpenDB()

            daDOlist.SelectCommand = New SqlCommand
            daDOlist.SelectCommand.Connection = dbset.DBConnection
            daDOlist.SelectCommand.CommandText = searchsql.ToString
            daDOlist.Fill(rtDOlist, "GS_NEW_SA_DO")

            daDOlist.Dispose()
            dbset.CloseDB()
            searchsql = Nothing
        Catch ex As Exception


            daDOlist.Dispose()
            dbset.CloseDB()
            searchsql = Nothing
        End Try

        Return rtDOlist

    End Function

#End Region

End Class

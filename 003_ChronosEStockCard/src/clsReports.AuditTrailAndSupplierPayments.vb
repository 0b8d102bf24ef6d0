' Builds and runs the SQL SELECT statements behind the audit trail, supplier statement, pick slip,
' GRN cost, and supplier payment summary and detail reports, each filling one named table in the
' DataSet the caller passes in. Every method follows the same sequence. It assembles query text in
' the shared strSQLQueryString builder and appends the caller's where-clause text as given. It
' then opens the connection held by dbconn, runs the command through the class-level adapter da
' with g_CommandTimeout, disposes the adapter and closes the connection. Failures are caught,
' shown in a DevExpress message box and flagged through ev_HasErrors rather than rethrown, and the
' passed DataSet is returned either way. The two supplier payment methods also splice in column
' text taken from clsCustomInfoOp for the AddSuppPaymt labels.
Imports System.Text
Imports System.Data.SqlClient
Imports eStockCard.clsReportsTools
Imports EstkNumProcess
Imports NetworkProcess
Imports logScript.clsLogAct
Imports MySCFuncDs

Partial Public Class clsReports

#Region "Class Data Object"

    ''' <summary>
    ''' Holds the query text being assembled by whichever report method is running. Each method
    ''' replaces it with a new builder at the start and sets it to Nothing on success or failure, so
    ''' no text carries over from one call to the next.
    ''' </summary>
    Private strSQLQueryString As StringBuilder

#End Region

    ''' <summary>
    ''' Get Audit Trail
    ''' </summary>
    ''' <param name="dbconn">sql data connection object</param>
    ''' <param name="company_id">company id</param>
    ''' <param name="ds">data set object</param>
    ''' <param name="strwhereclause">SQL where clause</param>
    ''' <param name="strRefDate">reference date</param>
    ''' <param name="intRowLimit">row limit</param>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Parameters must not be null</remarks>
    Public Function GetAuditTrail(ByRef dbconn As DBsetting, _
                ByVal company_id As Integer, ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                                Optional ByVal strRefDate As String = "", _
                                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        ' Fill below targets the ds parameter, which shadows the Me.ds field. The rows therefore
        ' land in the caller's DataSet, and that same object is what gets returned.
        Try
            da = New SqlDataAdapter
            strSQLQueryString = New StringBuilder
            Me.ds = New DataSet
            strSQLQueryString.Append("SELECT * ")
            strSQLQueryString.Append("FROM [view_audit_trail] ")
            ' The clause is inserted verbatim after WHERE and is followed directly by ORDER BY
            ' with no separator, so a non-empty clause must end with a space. For example, "X = 1
            ' " yields "... WHERE X = 1 ORDER BY ID". An empty clause yields "FROM
            ' [view_audit_trail] ORDER BY ID".
            If strwhereclause.ToString <> String.Empty Then strSQLQueryString.Append("WHERE " & strwhereclause)
            strSQLQueryString.Append("ORDER BY ID")
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQueryString.ToString
            da.SelectCommand.CommandTimeout = g_CommandTimeout
            ' Fill adds rows to any REP_TRANSACTION table already in the passed DataSet, so
            ' reusing one DataSet across calls can accumulate rows in that table.
            da.Fill(ds, "REP_TRANSACTION")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            ' These methods set the flag to True on failure and never reset it, so after one error
            ' it stays True for later calls. The DataSet is still returned, possibly without the
            ' requested table.
            ev_HasErrors = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Get Supplier Statement
    ''' </summary>
    ''' <param name="dbconn">sql data connection object</param>
    ''' <param name="company_id">company id</param>
    ''' <param name="ds">data set object</param>
    ''' <param name="strwhereclause">SQL where clause</param>
    ''' <param name="strRefDate">reference date</param>
    ''' <param name="intRowLimit">row limit</param>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Parameters must not be null</remarks>
    Public Function GetSuppStatement(ByRef dbconn As DBsetting, _
                ByVal company_id As Integer, ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                                Optional ByVal strRefDate As String = "", _
                                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Try
            da = New SqlDataAdapter
            strSQLQueryString = New StringBuilder
            Me.ds = New DataSet
            ' The matching commission id is renamed doc_id so that it can be told apart from the
            ' id columns brought in by a.* and b.*.
            strSQLQueryString.Append("SELECT a.*, b.*, c.id as doc_id, c.doc_no ")
            strSQLQueryString.Append("FROM [view_supplier_statement] a ")
            strSQLQueryString.Append("INNER JOIN [view_company] b ")
            strSQLQueryString.Append("     ON a.company_id = b.id ")
            ' The extra conditions sit in the ON clause of an outer join. They limit which
            ' commission rows match, but they never remove statement rows. A statement line with
            ' no commission that has a matching doc_no, PAYMENT_CANCELLED status, a non-deleted
            ' status and this company still appears, with doc_id and c.doc_no null.
            strSQLQueryString.Append("LEFT OUTER JOIN view_commission c ")
            strSQLQueryString.Append("     ON a.supp_debcred_doc_no = c.doc_no ")
            strSQLQueryString.Append("    AND paymt_status = " & PAYMENT_CANCELLED & " ")
            strSQLQueryString.Append("    AND c.status <> " & STATUS_DELETE & " ")
            ' company_id is used only to choose the commission match. The statement rows
            ' themselves are limited to a company only if strwhereclause does so.
            strSQLQueryString.Append("    AND c.company_ID = " & company_id & " ")
            ' As in GetAuditTrail, the clause goes straight before ORDER BY, so it needs a
            ' trailing space.
            If strwhereclause.ToString <> String.Empty Then strSQLQueryString.Append("WHERE " & strwhereclause)
            strSQLQueryString.Append("ORDER BY ID")
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQueryString.ToString
            da.SelectCommand.CommandTimeout = g_CommandTimeout
            ' This is the same table name that GetAuditTrail fills, so calling both methods with
            ' one DataSet puts their rows into a single table.
            da.Fill(ds, "REP_TRANSACTION")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            ev_HasErrors = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Get Pick Slip Report
    ''' </summary>
    ''' <param name="dbconn">sql data connection object</param>
    ''' <param name="company_id">company id</param>
    ''' <param name="ds">data set object</param>
    ''' <param name="strwhereclause">SQL where clause</param>
    ''' <param name="strRefDate">reference date</param>
    ''' <param name="intRowLimit">row limit</param>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Parameters must not be null</remarks>
    Public Function GetPickSlipReport(ByRef dbconn As DBsetting, _
                ByVal company_id As Integer, ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                                Optional ByVal strRefDate As String = "", _
                                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Try
            da = New SqlDataAdapter
            strSQLQueryString = New StringBuilder
            Me.ds = New DataSet
            ' The header columns are repeated on every detail row, giving one result row per pick
            ' line.
            strSQLQueryString.Append("SELECT a.* , b.* ")
            strSQLQueryString.Append("FROM [view_gds_out] a ")
            strSQLQueryString.Append("INNER JOIN [view_gds_out_dtl] b ")
            strSQLQueryString.Append("     ON a.id = b.gds_out_master_ID ")
            ' ON 1 = 1 pairs each pick line with every sys_control row. Each line is therefore
            ' repeated once per control row, and is kept once with nulls if sys_control is empty.
            strSQLQueryString.Append("LEFT OUTER JOIN [sys_control] c ")
            strSQLQueryString.Append("     ON 1 = 1 ")
            strSQLQueryString.Append("WHERE a.company_ID = " & company_id & " ")
            ' WHERE is already opened by the company filter, so the caller's clause is joined with
            ' AND rather than WHERE. It still needs a trailing space before ORDER BY.
            If strwhereclause.ToString <> String.Empty Then strSQLQueryString.Append("AND " & strwhereclause)
            strSQLQueryString.Append("ORDER BY a.ID ")
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQueryString.ToString
            da.SelectCommand.CommandTimeout = g_CommandTimeout
            ' The rows go to REP_GDS_OUT_STK_CLOSING, which is distinct from the REP_TRANSACTION
            ' table the earlier methods use.
            da.Fill(ds, "REP_GDS_OUT_STK_CLOSING")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            ev_HasErrors = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Get GRN Cost Report
    ''' </summary>
    ''' <param name="dbconn">sql data connection object</param>
    ''' <param name="company_id">company id</param>
    ''' <param name="ds">data set object</param>
    ''' <param name="strwhereclause">SQL where clause</param>
    ''' <param name="strRefDate">reference date</param>
    ''' <param name="intRowLimit">row limit</param>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Parameters must not be null</remarks>
    Public Function GetGrnCostReport(ByRef dbconn As DBsetting, _
                ByVal company_id As Integer, ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                                Optional ByVal strRefDate As String = "", _
                                        Optional ByVal intRowLimit As Integer = -1) As DataSet
        Try
            da = New SqlDataAdapter
            strSQLQueryString = New StringBuilder
            Me.ds = New DataSet
            strSQLQueryString.Append("SELECT a.* , b.*, c.*, d.* ")
            strSQLQueryString.Append("FROM [view_grn] a ")
            strSQLQueryString.Append("INNER JOIN [view_grn_dtl] b ")
            strSQLQueryString.Append("     ON a.id = b.grn_master_ID ")
            ' The status checks sit in the ON clauses of inner joins, so they act as filters. A
            ' GRN line is dropped if its header, its line, its product code or its unit of measure
            ' has status STATUS_DELETE.
            strSQLQueryString.Append("     AND a.status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("     AND b.status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("INNER JOIN [view_product_code] c ")
            strSQLQueryString.Append("     ON b.prod_code_ID = c.id ")
            strSQLQueryString.Append("     AND c.status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("INNER JOIN [view_uom] d ")
            strSQLQueryString.Append("     ON c.uom_ID = d.id ")
            strSQLQueryString.Append("     AND d.status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("WHERE a.company_ID = " & company_id & " ")
            If strwhereclause.ToString <> String.Empty Then strSQLQueryString.Append("AND " & strwhereclause)
            ' The sort groups receipts by product and then by unit, in date order within each
            ' group. prod_desc only breaks ties between rows that share a product, unit and date.
            ' prod_code and prod_desc are unqualified, so they resolve to whichever joined view
            ' supplies them.
            strSQLQueryString.Append("ORDER BY prod_code ")
            strSQLQueryString.Append("   , d.uom_code ")
            strSQLQueryString.Append("   , a.doc_date ")
            strSQLQueryString.Append("   , prod_desc ")
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQueryString.ToString
            da.SelectCommand.CommandTimeout = g_CommandTimeout
            da.Fill(ds, "REP_GRN")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            ev_HasErrors = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
            Me.ds = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Get supplier payment summary
    ''' </summary>
    ''' <param name="dbconn">sql data connection object</param>
    ''' <param name="company_id">company id</param>
    ''' <param name="ds">data set object</param>
    ''' <param name="strwhereclause">SQL where clause</param>
    ''' <param name="intRowLimit">row limit</param>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Parameters must not be null</remarks>
    Public Function GetSuppPaymentSumm(ByRef dbconn As DBsetting, _
                ByVal company_id As Integer, ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                                Optional ByVal intRowLimit As Integer = -1, _
                                        Optional ByVal PaymentStatusFilter As String = "") As DataSet
        ' -1 means no limit. Any other value becomes a TOP prefix: 50 gives "SELECT TOP 50 Case
        ' ...", and 0 gives TOP 0, which returns no rows.
        Dim _RowLimit As String = ""
        If intRowLimit <> -1 Then _RowLimit = "TOP " & intRowLimit
        Try
            ' The label object must be loaded and narrowed before GetColStrBuilderAs is called
            ' further down, because the spliced column text comes from this same object.
            Dim MyCustLName As New clsCustomInfoOp
            MyCustLName.RestoreCustomLName("AddSuppPaymt")
            MyCustLName.ReserveColStr("SuppDsc1,SuppDsc2,SuppDsc3") 'Reserve specific custom label field, others are ignored
            da = New SqlDataAdapter
            strSQLQueryString = New StringBuilder

            ' The payment record's doc_no is preferred. When it is null or empty, including when
            ' no payment record joined at all, the supplier document number from a is used
            ' instead.
            strSQLQueryString.Append("SELECT " & _RowLimit & " Case WHEN b.doc_no IS NULL THEN  a.supp_debcred_doc_no WHEN b.doc_no = '' THEN a.supp_debcred_doc_no ELSE b.doc_no end as supp_debcred_doc_no, ")
            strSQLQueryString.Append("a.company_id ")
            ' The payment date is used when a payment record exists. Otherwise ISNULL falls back
            ' to the supplier document date.
            strSQLQueryString.Append(", a.paymt_status, ISNULL(b.paymt_date, a.supp_debcred_doc_date) as supp_debcred_doc_date, a.id ")
            strSQLQueryString.Append(", x.staff_code, x.staff_name, x.staff_ID ")
            ' The spliced text sits between "x.staff_ID " and ", isnull(...", so any columns it
            ' adds must bring their own separating commas.
            strSQLQueryString.Append(MyCustLName.RemoveLastChar(MyCustLName.GetColStrBuilderAs()))
            ' isnull wraps the difference, so a null fee or remit amount makes that term 0. For
            ' example, POS 100, fee 30, remit 10 and payment 5 give 100 - 20 + 5 = 85.
            strSQLQueryString.Append(", isnull(a.supp_sales_POS_Amt,0) - isnull(a.supp_fee_Amt - a.supp_fee_remit_amt,0) + isnull(a.paymt_amt,0) as supp_debcred_doc_amt, a.paymt_AmtStr ")
            ' With the same numbers, the balance is (30 - 10) - 5 = 15. A null paymt_amt counts as
            ' 0 here.
            strSQLQueryString.Append(", isnull(a.supp_fee_Amt - a.supp_fee_remit_amt,0) - isnull(a.paymt_amt,0) as balance_amt ")
            strSQLQueryString.Append(", d.service_name, d.id as service_id ")
            strSQLQueryString.Append(", e.id as servicecard_ID, e.servicecard_name + ' ' + e.card_No as servicecard_name ")
            strSQLQueryString.Append("FROM [dbo].[view_paymt_supp] a ")

            ' Only non-deleted staff with cando_supp equal to CAN_PERFORM are joined, matched on
            ' supp_code. Because the join is inner, payments whose supplier code matches no such
            ' staff row are dropped.
            strSQLQueryString.Append("INNER JOIN(SELECT [staff_code] ")
            strSQLQueryString.Append(", [staff_name] ")
            strSQLQueryString.Append(", [category_ID] ")
            strSQLQueryString.Append(", id as staff_ID ")
            strSQLQueryString.Append("FROM [view_staff] ")
            strSQLQueryString.Append("WHERE status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("AND cando_supp = " & CAN_PERFORM & " ")
            strSQLQueryString.Append(")x ")
            strSQLQueryString.Append("ON a.supp_code = x.staff_code ")

            ' The left join keeps payments that have no linked payment record. For those rows
            ' b.doc_no and b.paymt_date are null, which triggers the fallbacks in the select list.
            strSQLQueryString.Append("LEFT join [view_paymt] b ")
            strSQLQueryString.Append("ON a.paymt_ID = b.id ")

            ' The chain of inner joins keeps only rows whose service leads through an entitlement
            ' to a commission category of card_type CARD_SUPPLIER.
            strSQLQueryString.Append("INNER JOIN [view_commission_dtl] c ")
            strSQLQueryString.Append("ON a.service_ID = c.id ")

            strSQLQueryString.Append("INNER JOIN view_commission_entitlement d ")
            strSQLQueryString.Append("ON d.id = c.commission_entitlement_ID ")

            strSQLQueryString.Append("INNER JOIN view_commission_category e ")
            strSQLQueryString.Append("ON d.commission_category_ID = e.id ")
            strSQLQueryString.Append("AND e.card_type = " & CARD_SUPPLIER & " ")

            strSQLQueryString.Append("WHERE a.company_ID = " & company_id & " ")
            ' c.company_id is restricted only when a caller clause is supplied. The clause is
            ' followed by " AND ...", which has its own leading space.
            If strwhereclause.ToString <> String.Empty Then strSQLQueryString.Append("AND c.company_id = " & company_id & " AND " & strwhereclause)
            ' d.id must equal the smallest ID in the whole entitlement view. This keeps only rows
            ' tied to that single entitlement, regardless of company.
            strSQLQueryString.Append(" AND d.id = (SELECT min(ID) ")
            strSQLQueryString.Append("FROM view_commission_entitlement ")
            strSQLQueryString.Append(") ")
            strSQLQueryString.Append("AND a.status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("AND d.company_id = " & company_id & " ")
            ' The filter text is appended raw after "d.company_id = n ", so it must start with its
            ' own AND and end with a space before ORDER BY.
            If PaymentStatusFilter.Trim <> String.Empty Then
                strSQLQueryString.Append(PaymentStatusFilter)
            End If
            strSQLQueryString.Append("ORDER BY supp_debcred_doc_no, staff_name, staff_code ")
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQueryString.ToString
            da.SelectCommand.CommandTimeout = g_CommandTimeout
            ' Fill writes into the passed ds as REP_PAYMT_SUPP. Unlike the earlier methods, this
            ' one does not touch Me.ds.
            da.Fill(ds, "REP_PAYMT_SUPP")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
        Catch ex As Exception
            ev_HasErrors = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The connection is closed before the adapter is disposed, which is the reverse of the
            ' success path.
            dbconn.CloseDB()
            da.Dispose()
            strSQLQueryString = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Get supplier payment detail
    ''' </summary>
    ''' <param name="dbconn">sql data connection object</param>
    ''' <param name="company_id">company id</param>
    ''' <param name="ds">data set object</param>
    ''' <param name="strwhereclause">SQL where clause</param>
    ''' <param name="intRowLimit">row limit</param>
    ''' <returns>Dataset object</returns>
    ''' <remarks>Parameters must not be null</remarks>
    Public Function GetSuppPaymentDet(ByRef dbconn As DBsetting, _
                ByVal company_id As Integer, ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "", _
                                Optional ByVal intRowLimit As Integer = -1) As DataSet
        ' The limit is encoded the same way as in GetSuppPaymentSumm: -1 means no TOP, and any
        ' other value n becomes "TOP n".
        Dim _RowLimit As String = ""
        If intRowLimit <> -1 Then _RowLimit = "TOP " & intRowLimit
        Try
            Dim MyCustLName As New clsCustomInfoOp
            MyCustLName.RestoreCustomLName("AddSuppPaymt")
            MyCustLName.ReserveColStr("SuppDsc1,SuppDsc2,SuppDsc3") 'Reserve specific custom label field, others are ignored
            da = New SqlDataAdapter
            strSQLQueryString = New StringBuilder
            ' Columns are renamed to paymt_ID, doc_no and doc_date. The ORDER BY below still uses
            ' the source name supp_debcred_doc_no, which resolves through a.
            strSQLQueryString.Append("SELECT " & _RowLimit & " a.id as paymt_ID, a.paymt_dtl_ID, a.service_ID, a.supp_debcred_doc_no as doc_no ")
            strSQLQueryString.Append(", a.supp_code, a.company_id ")
            strSQLQueryString.Append(", a.paymt_status, a.supp_debcred_doc_date as doc_date ")
            strSQLQueryString.Append(", x.staff_code, x.staff_name, x.staff_ID ")
            strSQLQueryString.Append(MyCustLName.RemoveLastChar(MyCustLName.GetColStrBuilderAs()))
            strSQLQueryString.Append(", a.paymt_amt")
            ' Unlike balance_amt, paymt_amt is not wrapped in isnull here. A null payment amount
            ' therefore gives a null supp_payable_amt, while balance_amt treats it as 0. For
            ' example, fee 30, remit 10 and payment 5 give 15 for both columns.
            strSQLQueryString.Append(", isnull(a.supp_fee_Amt - a.supp_fee_remit_amt,0) - a.paymt_amt as supp_payable_amt ")
            strSQLQueryString.Append(", a.supp_paid_amt ")
            strSQLQueryString.Append(", a.supp_debt_amt ")
            strSQLQueryString.Append(", a.remarks  ")
            strSQLQueryString.Append(", a.paymt_AmtStr ")
            strSQLQueryString.Append(", isnull(a.supp_fee_Amt - a.supp_fee_remit_amt,0) - isnull(a.paymt_amt,0) as balance_amt ")
            strSQLQueryString.Append(", d.service_desc, d.code ")
            ' The fee column is chosen by company number: company 3 reads e.supp_fee_3, and any
            ' company outside 1 to 6, such as 7, gets 0.
            strSQLQueryString.Append(", case WHEN a.company_id = 1 THEN e.supp_fee_1 ")
            strSQLQueryString.Append("WHEN a.company_id = 2 THEN e.supp_fee_2 ")
            strSQLQueryString.Append("WHEN a.company_id = 3 THEN e.supp_fee_3 ")
            strSQLQueryString.Append("WHEN a.company_id = 4 THEN e.supp_fee_4 ")
            strSQLQueryString.Append("WHEN a.company_id = 5 THEN e.supp_fee_5 ")
            strSQLQueryString.Append("WHEN a.company_id = 6 THEN e.supp_fee_6 ELSE 0 END as supp_fee ")
            strSQLQueryString.Append(", b.payment_type_code ")

            strSQLQueryString.Append("FROM [dbo].[view_paymt_supp] a ")
            strSQLQueryString.Append("INNER JOIN(SELECT [staff_code] ")
            strSQLQueryString.Append(", [staff_name] ")
            strSQLQueryString.Append(", [category_ID] ")
            strSQLQueryString.Append(", id as staff_ID ")
            strSQLQueryString.Append("FROM [view_staff] ")
            strSQLQueryString.Append("WHERE status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("AND cando_supp = " & CAN_PERFORM & " ")
            strSQLQueryString.Append(")x ")
            strSQLQueryString.Append("ON a.supp_code = x.staff_code ")

            ' The left join keeps payments that have no detail record. For those rows
            ' payment_type_code is null.
            strSQLQueryString.Append("LEFT JOIN view_paymt_dtl b ")
            strSQLQueryString.Append("  ON a.paymt_dtl_ID = b.id ")

            strSQLQueryString.Append("INNER JOIN [view_commission_dtl] c ")
            strSQLQueryString.Append("ON a.service_ID = c.id ")

            strSQLQueryString.Append("INNER JOIN view_commission_entitlement d ")
            strSQLQueryString.Append("ON d.id = c.commission_entitlement_ID ")

            strSQLQueryString.Append("INNER JOIN view_commission_category e ")
            strSQLQueryString.Append("ON d.commission_category_ID = e.id ")
            strSQLQueryString.Append("AND e.card_type = " & CARD_SUPPLIER & " ")

            ' Unlike the summary, this query adds no c.company_id or d.company_id condition and
            ' takes no payment status filter. The caller's clause is joined with AND and followed
            ' by " AND", which has a leading space.
            strSQLQueryString.Append("WHERE a.company_ID = " & company_id & " ")
            If strwhereclause.ToString <> String.Empty Then strSQLQueryString.Append("AND " & strwhereclause)
            strSQLQueryString.Append(" AND d.id = (SELECT min(ID) ")
            strSQLQueryString.Append("FROM view_commission_entitlement ")
            strSQLQueryString.Append(") ")
            strSQLQueryString.Append("AND a.status <> " & STATUS_DELETE & " ")
            strSQLQueryString.Append("ORDER BY supp_debcred_doc_no, staff_name, staff_code ")
            ' The custom label columns are appended as further sort keys after staff_code, using
            ' the plain column list from GetColStrBuilder.
            strSQLQueryString.Append("," & MyCustLName.GetColStrBuilder())
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQueryString.ToString
            da.SelectCommand.CommandTimeout = g_CommandTimeout
            ' Rows go to REP_PAYMT, which is distinct from the REP_PAYMT_SUPP table the summary
            ' fills, so both can live in one DataSet.
            da.Fill(ds, "REP_PAYMT")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQueryString = Nothing
        Catch ex As Exception
            ev_HasErrors = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            strSQLQueryString = Nothing
        End Try
        Return ds
    End Function

End Class

' Builds and runs report queries for customer statements, payments against invoices, invoice and
' delivery-order headers and lines, sales-order document numbers and outbound stock transfers.
' Every method follows the same cycle. It makes a new adapter in da and a new text in the shared
' sbSQLString, then appends SQL with company_id and any caller condition written in. It then opens
' dbconn, fills a named table in the caller's DataSet, disposes the adapter, closes the connection
' and drops the text. Because da and sbSQLString are class fields, calls on one instance must not
' overlap. On failure each method sets error_found, shows the message in a box, cleans up the same
' way and still returns ds.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraReports.UI
Imports System.Text
Partial Public Class clsReports
#Region "Private Variables"
    ''' <summary>
    ''' Shared by every report method in this file. Each one replaces it at the start and sets it to
    ''' Nothing when done, so it holds nothing between calls.
    ''' </summary>
    Private sbSQLString As StringBuilder
#End Region
    ''' <summary>
    ''' Reads statement lines from the table-valued function udf_GetDbtCrdTrnRecord for the company
    ''' and narrows them with strwhereclause when it is not empty. It sorts them so each control
    ''' account, customer and currency forms a run in date order, with seq_no breaking ties inside a
    ''' date. Rows are added to table tb_tempsupplier of the caller's ds, which is also returned.
    ''' Inside this method ds is the parameter, while Me.ds is the class field.
    ''' </summary>
    Public Function GetCustStatement(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal strRefDate As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim rowlimit As String
        rowlimit = ""
        If intRowLimit <> -1 Then rowlimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sbSQLString = New StringBuilder
            Me.ds = New DataSet

            sbSQLString.Append("SELECT tran_id, currency_code, ctrl_acct, cust_name,")
            sbSQLString.Append(" tran_type, tran_created_date, ")
            sbSQLString.Append(" tran_time, doc_no, description, ")
            sbSQLString.Append(" debit, credit, ")
            sbSQLString.Append(" currency_rate, net_fx_amt ")
            sbSQLString.Append(" FROM dbo.udf_GetDbtCrdTrnRecord(" & company_id & ") ")
            ' strwhereclause is written in as SQL text after WHERE, so it must be a complete
            ' condition on the function's columns. An empty string means no filter.
            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" WHERE " & strwhereclause)
            End If
            sbSQLString.Append(" ORDER BY ctrl_acct, cust_name, currency_code, tran_created_date, seq_no ")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            ' Fill adds a tb_tempsupplier table to ds, or appends rows to it if ds already holds
            ' one from an earlier call.
            da.Fill(ds, "tb_tempsupplier")

            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
            Me.ds = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Collects the company's non-invoice entries (tran_type other than INV) from two places: the
    ''' current account table, where they must also be among the unpaid transactions from
    ''' udf_GetUnpaidTransaction, and the history table. It then keeps only those whose tran_id also
    ''' has an INV row in the current table. The result lands in tb_temppaymentdetails ordered by
    ''' tran_id.
    ''' </summary>
    Public Function GetCustPaymentDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal strRefDate As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim rowlimit As String
        rowlimit = ""
        If intRowLimit <> -1 Then rowlimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sbSQLString = New StringBuilder
            Me.ds = New DataSet

            sbSQLString.Append("SELECT AA.tran_id, AA.tran_type, AA.debit, AA.credit, ")
            sbSQLString.Append(" AA.local_debit, AA.local_credit, AA.doc_local_amt, AA.doc_fx_amt ")
            sbSQLString.Append(", AA.currency_code ")
            sbSQLString.Append(" FROM(SELECT ca.tran_id, ca.tran_type, ca.debit, ca.credit, ")
            sbSQLString.Append(" ca.local_debit, ca.local_credit, ca.doc_local_amt, ca.doc_fx_amt ")
            ' currency_code is taken from the CUR entry in Sys_data30000. The LEFT JOIN makes it
            ' NULL when the account's currency has no such entry, rather than dropping the row.
            sbSQLString.Append(", sd.table_code as currency_code ")
            sbSQLString.Append(" FROM Cust_Account_30000 AS ca ")
            sbSQLString.Append(" INNER JOIN dbo.udf_GetUnpaidTransaction(" & company_id & ") AS ut ")
            sbSQLString.Append(" ON ut.tran_id = ca.tran_id ")
            sbSQLString.Append(" LEFT JOIN Sys_data30000 AS sd ")
            sbSQLString.Append(" ON sd.table_code = ca.currency_code ")
            sbSQLString.Append(" AND sd.table_type='CUR' ")
            sbSQLString.Append(" AND sd.company_id = " & company_id & " ")
            sbSQLString.Append(" WHERE ca.company_id = " & company_id & " AND ca.TRAN_TYPE <> 'INV' ")
            ' The same strwhereclause is appended to both halves of the UNION ALL. It must
            ' therefore be valid against alias ca in the current table and in the history table
            ' alike.
            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" AND " & strwhereclause)
            End If
            ' UNION ALL keeps duplicates, so an identical entry found in both the current and the
            ' history table appears twice.
            sbSQLString.Append(" UNION ALL ")
            sbSQLString.Append("SELECT ca.tran_id, ")
            sbSQLString.Append(" ca.tran_type, ca.debit, ca.credit, ")
            sbSQLString.Append(" ca.local_debit, ")
            sbSQLString.Append(" ca.local_credit, ")
            sbSQLString.Append(" ca.doc_local_amt, ca.doc_fx_amt ")
            sbSQLString.Append(", sd.table_code as currency_code ")
            sbSQLString.Append(" FROM Cust_Account_History_30000 AS ca ")
            sbSQLString.Append(" LEFT JOIN Sys_data30000 AS sd ")
            sbSQLString.Append(" ON sd.table_code = ca.currency_code ")
            sbSQLString.Append(" AND sd.company_id = " & company_id & " ")
            sbSQLString.Append(" AND sd.table_type='CUR' ")
            sbSQLString.Append(" WHERE ca.company_id = " & company_id & " AND ca.TRAN_TYPE <> 'INV' ")
            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" AND " & strwhereclause)
            End If
            sbSQLString.Append(") AA ")
            ' This inner join keeps only AA rows whose transaction has an invoice row. If a
            ' tran_id has several INV rows, each AA row repeats once per INV row.
            sbSQLString.Append(" INNER JOIN Cust_Account_30000 AS BB ")
            sbSQLString.Append(" ON AA.tran_id = BB.tran_id AND BB.tran_type = 'INV' ")
            sbSQLString.Append(" ORDER BY AA.tran_id ASC ")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            da.Fill(ds, "tb_temppaymentdetails")

            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
            Me.ds = Nothing
        Catch ex As Exception
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
            Me.ds = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Runs two queries on one open connection. The first loads the company's printable invoice
    ''' headers into tb_tempDOrderInv. The second loads the user-language header labels of the
    ''' Invoice form into Me.ds, and those labels rename the matching columns of tb_tempDOrderInv.
    ''' After a successful call the caller must refer to renamed columns by their label, not their
    ''' field code.
    ''' </summary>
    Public Function GetInvoiceAndDOSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal strUserID As String, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Try
            Dim rowlimit As String, i As Integer, j As Integer

            rowlimit = ""
            If intRowLimit <> -1 Then rowlimit = "TOP " & intRowLimit
            da = New SqlDataAdapter
            sbSQLString = New StringBuilder
            ' When intRowLimit is not -1, the text TOP n follows DISTINCT, so the limit applies
            ' after duplicates are removed; for 50 the query starts SELECT DISTINCT TOP 50. The
            ' Customer_30000 and Company_30000 joins add no selected columns. Their columns can
            ' still be used in strwhereclause, and DISTINCT removes duplicate rows the joins might
            ' create.
            sbSQLString.Append("SELECT DISTINCT " & rowlimit & " BB.tran_id, BB.RDID, doc_date, CONVERT(VARCHAR(5), BB.created_time, 114) AS created_time, salesperson_id, cust_code,")
            sbSQLString.Append(" sales_location, currency_code, local_doc_amt, doc_amt, BB.submitted_by, BB.modified_by, accepted_by, CA.description")
            sbSQLString.Append(" FROM Cust_Inv_Data_30000 BB")
            sbSQLString.Append(" LEFT JOIN Cust_Account_30000 CA ON BB.tran_id = CA.tran_id AND BB.document_id = CA.document_id AND BB.RDID = CA.RDID")
            sbSQLString.Append(" LEFT JOIN Customer_30000 CU ON BB.cust_code = CU.customer_code AND BB.company_id = CU.company_id")
            sbSQLString.Append(" LEFT JOIN Company_30000 CP ON BB.company_id = CP.company_id")
            sbSQLString.Append(" WHERE BB.printable=1")
            sbSQLString.Append(" AND BB.company_id = " & company_id)

            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" AND " & strwhereclause)
            End If
            sbSQLString.Append(" ORDER BY BB.tran_id")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            da.Fill(ds, "tb_tempDOrderInv")

            Me.ds = New DataSet
            sbSQLString = New StringBuilder
            ' The label language comes from GetUserLanguage(strUserID). Me.ds was just replaced
            ' with an empty DataSet, so Tables(0) in the loop below is this tmpdsfield result.
            sbSQLString.Append("SELECT field_code, field_name FROM sys_form_field_30000 WHERE form_id IN (SELECT form_id FROM sys_form_30000 WHERE form_name='Invoice') AND module_id='CUSTOMER' AND form_type='HDR' AND link='USER' AND lang_code='" & GetUserLanguage(strUserID) & "' AND company_id=" & company_id & " ")
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            da.Fill(Me.ds, "tmpdsfield")

            ' For each label row, scan the report columns for one named exactly field_code; if
            ' field_name is not blank, rename it and stop scanning. Example: a label row
            ' (cust_code, Customer) turns column cust_code into Customer, while a blank field_name
            ' leaves it unchanged. A field_name equal to another existing column name makes the
            ' rename throw, which lands in the Catch with the first table already filled.
            For i = 0 To Me.ds.Tables(0).Rows.Count - 1
                For j = 0 To ds.Tables("tb_tempDOrderInv").Columns.Count - 1
                    If Me.ds.Tables(0).Rows(i).Item("field_code").ToString = ds.Tables("tb_tempDOrderInv").Columns(j).ColumnName Then
                        If Me.ds.Tables(0).Rows(i).Item("field_name").ToString.Trim <> String.Empty Then
                            ds.Tables("tb_tempDOrderInv").Columns(j).ColumnName = Me.ds.Tables(0).Rows(i).Item("field_name").ToString
                            Exit For
                        End If
                    End If
                Next j
            Next
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        Catch ex As Exception
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Loads invoice line items into tb_tempDOrderInvDetails, sorted by tran_id, document_id and
    ''' sequence_no so the lines of one document stay together in sequence order. The only filter is
    ''' strwhereclause; when it is empty the WHERE clause is left out entirely.
    ''' </summary>
    Public Function GetInvoiceAndDOSummaryDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim rowlimit As String
        rowlimit = ""
        If intRowLimit <> -1 Then rowlimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sbSQLString = New StringBuilder

            sbSQLString.Append("SELECT " & rowlimit & " tran_id, document_id, item_code, item_desc, status,")
            sbSQLString.Append(" unit_selling_price, total_amt, uom_code,")
            ' VATLabel is written into the SQL as a quoted literal, so every returned row carries
            ' the same VAT_amt_label value.
            sbSQLString.Append(" disc_amt, VAT_amt, '" & VATLabel & "' AS VAT_amt_label, sequence_no, tax_id, addl_desc")
            sbSQLString.Append(" FROM Cust_Inv_Dtl_Data_30000")
            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" WHERE " & strwhereclause)
            End If
            sbSQLString.Append(" order by tran_id, document_id, sequence_no")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            da.Fill(ds, "tb_tempDOrderInvDetails")

            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        Catch ex As Exception
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Puts each distinct document_id of the invoice data table, ascending, into tb_tempSOInvNo.
    ''' strwhereclause, when given, decides which documents are listed.
    ''' </summary>
    Public Function GetSOInvoiceNo(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "") As DataSet
        Try
            da = New SqlDataAdapter
            sbSQLString = New StringBuilder

            sbSQLString.Append("SELECT distinct document_id FROM Cust_Inv_Data_30000")
            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" WHERE " & strwhereclause)
            End If
            sbSQLString.Append(" order by document_id")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            da.Fill(ds, "tb_tempSOInvNo")

            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        Catch ex As Exception
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Lists the company's stock movements of type OSTF, with the descriptions of the source and
    ''' destination locations looked up in Inventory_setup_30000. The rows are sorted by tran_id
    ''' into table StockTransferByTxn.
    ''' </summary>
    Public Function GetStockTransferByTxn(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim rowlimit As String
        rowlimit = ""
        If intRowLimit <> -1 Then rowlimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sbSQLString = New StringBuilder

            sbSQLString.Append("SELECT " & rowlimit & " tran_id, tran_created_date, tran_type,")
            sbSQLString.Append(" from_loc_code,")
            sbSQLString.Append(" mv.table_desc as from_loc_desc,")
            sbSQLString.Append(" to_loc_code, sd.table_desc as to_loc_desc, A.item_code,")
            sbSQLString.Append(" A.description, lot_no, quantity as trf_qty,")
            sbSQLString.Append(" uom, sd.uom_id as uom_id, expired_date,")
            sbSQLString.Append(" purchase_cost as txn_uom_price,")
            ' sales_uom_price repeats purchase_cost only when the movement's purchase_uom equals
            ' the uom_id of the destination-location row. With no ELSE it is NULL otherwise,
            ' including when no destination row is found. Example: purchase_uom 3 against
            ' sd.uom_id 3 gives purchase_cost; 3 against 5 gives NULL.
            sbSQLString.Append(" CASE WHEN A.purchase_uom = sd.uom_id")
            sbSQLString.Append(" THEN A.purchase_cost END AS sales_uom_price")
            sbSQLString.Append(" FROM Stock_Movement_30000 as A")
            ' Inventory_setup_30000 is joined twice: mv for from_loc_code and sd for to_loc_code,
            ' both restricted to key_id LOCATION. LEFT JOIN keeps movements whose location has no
            ' setup row, giving a NULL description.
            sbSQLString.Append(" LEFT JOIN Inventory_setup_30000 AS mv")
            sbSQLString.Append(" ON mv.item_code=A.from_loc_code AND mv.key_id = 'LOCATION'")
            sbSQLString.Append(" LEFT JOIN Inventory_setup_30000 AS sd")
            sbSQLString.Append(" ON sd.item_code=A.to_loc_code AND sd.key_id = 'LOCATION'")

            sbSQLString.Append(" WHERE A.company_id = " & company_id & " AND A.tran_type='OSTF'")

            ' The extra condition follows the fixed company and OSTF filters with and, so it can
            ' only narrow them. Unqualified column names in it must not be ambiguous across A, mv
            ' and sd.
            If strwhereclause.ToString() <> String.Empty Then
                sbSQLString.Append(" and " & strwhereclause)
            End If
            sbSQLString.Append(" order by tran_id")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sbSQLString.ToString
            da.SelectCommand.CommandTimeout = DBSvrTimeOut
            da.Fill(ds, "StockTransferByTxn")

            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        Catch ex As Exception
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            sbSQLString = Nothing
        End Try
        Return ds
    End Function
End Class

' Builds and runs three sales-analysis queries against the AR invoice and credit-memo tables. Each
' one fills one named table in the caller's DataSet and returns that same DataSet. Each method
' builds T-SQL in a StringBuilder: an invoice SELECT, then UNION ALL and a credit-memo SELECT
' whose money columns are multiplied by -1, so adding rows per salesperson or item nets returns
' against sales. The caller supplies the DBsetting, the company id, optional extra WHERE text and
' an optional row cap. Each method opens the connection, fills, disposes the adapter and closes.
' On any exception it sets gbError, shows a message box and still returns the DataSet.
#Region "Imports"
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
#End Region

Partial Public Class clsReports

#Region "Reports - Sales Analysis"

#Region "Sales by Salesperson Reports"

#Region "Sales by Salesperson - Summary Sales Analysis"

    ''' <summary>
    ''' Produces one row per salesperson per branch: invoice rows first, then credit-memo rows, with
    ''' no single netted row. Example: invoices totalling 1000 with Balance 300 give GrossSales
    ''' 1000, Receivables 300 and Collections 700. A credit memo of 200 with Balance 50 adds a row
    ''' of -200, -50 and -150, so the two rows sum to 800, 250 and 550.
    ''' </summary>
    Public Function GetSalesBySalespersonSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim RowLimit As String = ""
        ' -1 means no cap; any other value, e.g. 50, gives "SELECT TOP 50". The prefix goes only
        ' into the first SELECT, so it caps invoice rows while all credit-memo rows are still
        ' appended by UNION ALL. A value of 0 gives TOP 0 and no invoice rows.
        If intRowLimit <> -1 Then RowLimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sb = New StringBuilder
            sb.Append("SELECT " & RowLimit)
            sb.Append(" dbo.tblARInvoice.SalespersonUID, dbo.tblARInvoice.SalesPerson, Sum(dbo.tblARInvoice.TotalAmount) As GrossSales, ")
            sb.Append(" Sum(dbo.tblARInvoice.Balance) As Receivables, Sum(dbo.tblARInvoice.TotalAmount) - Sum(dbo.tblARInvoice.Balance) As Collections")
            sb.Append(" FROM dbo.tblARInvoice")
            sb.Append(" WHERE dbo.tblARInvoice.DeleteMark = 0")
            ' Only invoices with Status 6 or higher and no ReversedDate are counted; the
            ' credit-memo branch below has no Status test of its own.
            sb.Append(" AND dbo.tblARInvoice.Status >= 6")
            sb.Append(" AND dbo.tblARInvoice.CompanyUID = " & company_id)
            sb.Append(" AND dbo.tblARInvoice.ReversedDate IS NULL")
            ' The extra clause is appended straight after the fixed conditions with only a space,
            ' so it must start with its own connector such as AND. The same text is also added to
            ' the credit-memo branch, where tblARInvoice is joined too, so it should refer only to
            ' columns present in both branches.
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" " & strmasterwhereclause)
            End If
            sb.Append(" GROUP BY dbo.tblARInvoice.SalespersonUID, dbo.tblARInvoice.SalesPerson")
            sb.Append(" UNION ALL")
            ' Amounts are negated so that a credit memo lowers the salesperson's totals when rows
            ' are added; Collections is negated as a whole, i.e. -(Total - Balance).
            sb.Append(" SELECT dbo.tblARCreditMemoHdr.SalespersonUID, dbo.tblARCreditMemoHdr.Salesperson, -1 * Sum(dbo.tblARCreditMemoHdr.TotalAmount) AS GrossSales, -1 * Sum(dbo.tblARCreditMemoHdr.Balance) AS Receivables,")
            sb.Append(" -1 * (Sum(dbo.tblARCreditMemoHdr.TotalAmount) - Sum(dbo.tblARCreditMemoHdr.Balance)) AS Collections")
            sb.Append(" FROM tblARCreditMemoHdr")
            sb.Append(" LEFT JOIN dbo.tblARInvoice ON dbo.tblARCreditMemoHdr.InvoiceNo = dbo.tblARInvoice.InvoiceNo")
            sb.Append(" WHERE dbo.tblARCreditMemoHdr.DeleteMark = 0")
            ' Company and reversal are tested on the joined invoice, not on the memo header. A
            ' memo whose InvoiceNo matches no invoice gets NULLs here and fails the CompanyUID
            ' equality, so it is left out.
            sb.Append(" AND dbo.tblARInvoice.CompanyUID = " & company_id)
            sb.Append(" AND dbo.tblARInvoice.ReversedDate IS NULL")
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" " & strmasterwhereclause)
            End If
            sb.Append(" GROUP BY dbo.tblARCreditMemoHdr.SalespersonUID, dbo.tblARCreditMemoHdr.Salesperson")

            ' The adapter takes its connection from dbconn after OpenDB. Fill leaves a connection
            ' it did not open still open, so the CloseDB call afterwards is what releases it.
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = gCommandTimeOut
            ' Fill adds rows to the named table in ds and creates the table if it is absent;
            ' calling again with the same DataSet appends to the rows already there.
            da.Fill(ds, "GET_SALES_BY_SALESPERSON_SUMMARY")

            'Dispose
            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing

        Catch ex As Exception
            ' The failure is reported, not rethrown. The caller gets ds as it stands, which may
            ' lack the GET_SALES_BY_SALESPERSON_SUMMARY table.
            gbError = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Dispose
            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing
        End Try
        Return ds
    End Function

#End Region

#Region "Sales by Salesperson - Details Sales Analysis"

    ''' <summary>
    ''' Same shape as the summary, but also grouped by DocNo, giving one row per salesperson per
    ''' invoice or credit-memo document. The second clause, strmasterwhereclause2, is used only in
    ''' the credit-memo branch, so each branch can be filtered on its own columns.
    ''' </summary>
    Public Function GetSalesBySalespersonDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", Optional ByVal strmasterwhereclause2 As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim RowLimit As String = ""
        If intRowLimit <> -1 Then RowLimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sb = New StringBuilder
            sb.Append("SELECT " & RowLimit)
            sb.Append(" dbo.tblARInvoice.SalespersonUID, dbo.tblARInvoice.Salesperson, Sum(dbo.tblARInvoice.TotalAmount) As GrossSales,")
            sb.Append(" Sum(dbo.tblARInvoice.Balance) As Receivables, Sum(dbo.tblARInvoice.TotalAmount) - Sum(dbo.tblARInvoice.Balance) As Collections, ")
            sb.Append(" tblARInvoice.DocNo")
            sb.Append(" FROM dbo.tblARInvoice")
            sb.Append(" WHERE dbo.tblARInvoice.DeleteMark = 0")
            sb.Append(" AND dbo.tblARInvoice.Status >= 6")
            sb.Append(" AND dbo.tblARInvoice.CompanyUID = " & company_id)
            sb.Append(" AND dbo.tblARInvoice.ReversedDate IS NULL")
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" " & strmasterwhereclause)
            End If
            sb.Append(" GROUP BY dbo.tblARInvoice.SalespersonUID, dbo.tblARInvoice.Salesperson, tblARInvoice.DocNo")
            sb.Append(" UNION ALL")
            ' Unlike the summary, the row cap is repeated here. With intRowLimit 50 each branch
            ' returns at most 50 rows, up to 100 in all.
            sb.Append(" SELECT  " & RowLimit)
            sb.Append(" tblARCreditMemoHdr.SalespersonUID, tblARCreditMemoHdr.Salesperson,")
            ' The aliases TotalAmount and Balance have no effect: UNION ALL takes column names
            ' from the first SELECT, so these values arrive as GrossSales and Receivables.
            sb.Append(" -1 * SUM(dbo.tblARCreditMemoHdr.TotalAmount) AS TotalAmount, ")
            sb.Append(" -1 * SUM(dbo.tblARCreditMemoHdr.Balance) AS Balance,")
            sb.Append(" -1 * (Sum(dbo.tblARCreditMemoHdr.TotalAmount) - Sum(dbo.tblARCreditMemoHdr.Balance)) AS Collections,  ")
            sb.Append(" tblARCreditMemoHdr.DocNo")
            sb.Append(" FROM tblARCreditMemoHdr")
            sb.Append(" LEFT JOIN dbo.tblARInvoice ON dbo.tblARCreditMemoHdr.InvoiceNo = dbo.tblARInvoice.InvoiceNo")
            sb.Append(" WHERE dbo.tblARCreditMemoHdr.DeleteMark = 0")
            sb.Append(" AND dbo.tblARInvoice.CompanyUID = " & company_id)
            sb.Append(" AND dbo.tblARInvoice.ReversedDate IS NULL")
            If strmasterwhereclause2.ToString <> String.Empty Then
                sb.Append(" " & strmasterwhereclause2)
            End If
            sb.Append(" GROUP BY  dbo.tblARCreditMemoHdr.SalespersonUID, dbo.tblARCreditMemoHdr.Salesperson, tblARCreditMemoHdr.DocNo")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = gCommandTimeOut
            da.Fill(ds, "GET_SALES_BY_SALESPERSON_DETAILS")

            'Dispose
            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing

        Catch ex As Exception
            gbError = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Dispose
            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing
        End Try
        Return ds
    End Function

#End Region

#End Region

#Region "Sales by Item - Reports"

#Region "Sales by Item - Summary Sales Analysis"

    ''' <summary>
    ''' Returns one row per item description, invoice or memo number, RefNo, date, item id and
    ''' category. Each branch first builds a DISTINCT derived table of header attributes plus item,
    ''' description, UoM and category, then joins it back to the headers and detail lines. The
    ''' derived table keeps Status &gt;= 7 and the join compares Status for equality, so only
    ''' invoices of status 7 or above reach the output.
    ''' </summary>
    Public Function GetSalesByItemSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strmasterwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim RowLimit As String = ""
        If intRowLimit <> -1 Then RowLimit = "TOP " & intRowLimit
        Try
            da = New SqlDataAdapter
            sb = New StringBuilder
            sb.Append("SELECT " & RowLimit)
            sb.Append(" tblARInvoiceDisplay_1.ItemDescription, ")
            sb.Append(" ''  AS Category, ")
            sb.Append(" Sum(dbo.tblARInvoiceDtl.SalesAmount) AS GrossSales, ")
            ' Balance is a header value, so it is summed once for every joined row in the group.
            ' With one line of SalesAmount 500 on an invoice whose Balance is 100, GrossSales is
            ' 500, Receivables 100 and Collections 400.
            sb.Append(" Sum(dbo.tblARInvoiceDtl.SalesAmount) - Sum(dbo.tblARInvoice.Balance) AS Collections, ")
            sb.Append(" Sum(dbo.tblARInvoice.Balance) AS Receivables, ")
            ' Empty-string placeholders keep both branches the same width and column order:
            ' invoice rows fill InvoicedGrossQty and leave ReturnedQty blank, and credit-memo rows
            ' do the reverse.
            sb.Append(" '' AS DeliveredQty, ")
            sb.Append(" '' As ReturnedQty, ")
            sb.Append(" Sum(dbo.tblARInvoiceDtl.Qty) AS InvoicedGrossQty, ")
            sb.Append(" dbo.tblARInvoice.InvoiceNo, dbo.tblInvTran.RefNo, ")
            sb.Append(" dbo.tblARInvoice.InvoiceDate As TranDate ")
            sb.Append(" , tblARInvoiceDisplay_1.ItemUID ")
            ' Category is selected twice ('' AS Category above and this one). Because the name
            ' repeats, the filled DataTable holds this second one under a suffixed name such as
            ' Category1.
            sb.Append(" , tblARInvoiceDisplay_1.Category ")
            sb.Append(" FROM dbo.tblARInvoice INNER JOIN (SELECT DISTINCT ")
            sb.Append(" tblARInvoice.DeleteMark, ")
            sb.Append(" tblARInvoice.CompanyUID, ")
            sb.Append(" tblARInvoice.BranchUID, ")
            sb.Append(" tblARInvoice.Status, ")
            sb.Append(" tblARInvoice.InvoiceDate AS TranDate,")
            sb.Append(" tblARInvoiceDtl.ItemUID,  ")
            sb.Append(" tblARInvoiceDtl.ItemDescription, ")
            sb.Append(" tblARInvoiceDtl.UoM, ")
            sb.Append(" tblInvTranUM.Category ")
            sb.Append(" FROM tblARInvoice ")
            sb.Append(" LEFT JOIN tblARInvoiceDtl ON tblARInvoice.InvoiceUID = tblARInvoiceDtl.InvoiceUID")
            sb.Append(" LEFT JOIN tblInvItem ON tblARInvoiceDtl.ItemUID = tblInvItem.ItemUID")
            ' tblInvTranUM is joined by item only. An item with several such rows yields one
            ' derived row per Category, and since Category is grouped on, each becomes its own
            ' output row.
            sb.Append(" LEFT JOIN tblInvTranUM ON tblInvItem.ItemUID = tblInvTranUM.ItemUID")
            sb.Append(" WHERE tblARInvoice.Status >= 7 ")
            sb.Append(" AND tblARInvoice.DeleteMark = 0 ")
            sb.Append(" AND tblARInvoice.CompanyUID = " & company_id & ") tblARInvoiceDisplay_1 ")
            ' The join back to tblARInvoice uses branch, company, status, delete mark and invoice
            ' date rather than the invoice key. Detail lines are then matched to derived rows by
            ' ItemDescription and UoM.
            sb.Append(" ON dbo.tblARInvoice.DeleteMark = tblARInvoiceDisplay_1.DeleteMark AND dbo.tblARInvoice.CompanyUID = tblARInvoiceDisplay_1.CompanyUID AND dbo.tblARInvoice.BranchUID = tblARInvoiceDisplay_1.BranchUID AND dbo.tblARInvoice.Status = tblARInvoiceDisplay_1.Status AND dbo.tblARInvoice.InvoiceDate = tblARInvoiceDisplay_1.TranDate INNER JOIN dbo.tblARInvoiceDtl ON dbo.tblARInvoice.InvoiceUID = dbo.tblARInvoiceDtl.InvoiceUID AND tblARInvoiceDisplay_1.ItemDescription = dbo.tblARInvoiceDtl.ItemDescription AND tblARInvoiceDisplay_1.UoM = dbo.tblARInvoiceDtl.UoM ")
            ' tblInvTran is matched on SourceNo = InvoiceNo. With no match RefNo is NULL; several
            ' matches give one row per RefNo because RefNo is grouped on.
            sb.Append(" LEFT JOIN dbo.tblInvTran ON dbo.tblInvTran.SourceNo = dbo.tblARInvoice.InvoiceNo")
            sb.Append(" WHERE dbo.tblARInvoice.Status >= 6")
            sb.Append(" AND dbo.tblARInvoice.ReversedDate IS NULL")
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" " & strmasterwhereclause)
            End If
            sb.Append(" GROUP BY tblARInvoiceDisplay_1.ItemDescription, dbo.tblARInvoice.InvoiceNo, dbo.tblInvTran.RefNo, dbo.tblARInvoice.InvoiceDate ")
            sb.Append(" , tblARInvoiceDisplay_1.ItemUID ")
            sb.Append(" , tblARInvoiceDisplay_1.Category ")
            ' The credit-memo SELECT below carries no TOP, so the row cap limits only invoice
            ' rows.
            sb.Append(" Union All")
            sb.Append(" SELECT ")
            sb.Append(" tblARCreditMemoDisplay_2.ItemDescription, ")
            sb.Append(" '' AS Category, ")
            ' Memo amounts are negated. A memo line of 200 with header Balance 50 gives GrossSales
            ' -200, Collections -200 + 50 = -150 and Receivables -50.
            sb.Append(" -1 * Sum(dbo.tblARCreditMemoDtl.SalesAmount) AS GrossSales,")
            sb.Append(" -1 * Sum(dbo.tblARCreditMemoDtl.SalesAmount) + Sum(dbo.tblARCreditMemoHdr.Balance)  AS Collections, ")
            sb.Append(" -1 * Sum(dbo.tblARCreditMemoHdr.Balance) AS Receivables, ")
            sb.Append(" '' AS DeliveredQty, ")
            sb.Append(" Sum(dbo.tblARCreditMemoDtl.Qty) AS ReturnedQty, ")
            sb.Append(" '' AS InvoicedGrossQty, ")
            ' Memo number and date are aliased to InvoiceNo and TranDate, and RefNo is an empty
            ' nvarchar(50), so memo rows fill the same columns as invoice rows.
            sb.Append(" dbo.tblARCreditMemoHdr.CreditMemoNo AS InvoiceNo, ")
            sb.Append(" CAST('' as nvarchar(50)) AS RefNo, ")
            sb.Append(" dbo.tblARCreditMemoHdr.CreditMemoDate AS TranDate ")
            sb.Append(" , tblARCreditMemoDisplay_2.ItemUID ")
            sb.Append(" , tblARCreditMemoDisplay_2.Category ")
            sb.Append(" FROM dbo.tblARCreditMemoHdr INNER JOIN (SELECT DISTINCT ")
            sb.Append(" dbo.tblARInvoice.DeleteMark,")
            sb.Append(" dbo.tblARInvoice.CompanyUID,")
            sb.Append(" dbo.tblARInvoice.BranchUID, ")
            sb.Append(" dbo.tblARInvoice.Status, ")
            sb.Append(" dbo.tblARCreditMemoHdr.CreditMemoDate AS TranDate,")
            sb.Append(" dbo.tblARCreditMemoDtl.ItemUID, ")
            sb.Append(" dbo.tblARCreditMemoDtl.ItemDescription, ")
            sb.Append(" dbo.tblARCreditMemoDtl.UoM, ")
            sb.Append(" tblInvTranUM.Category")
            sb.Append(" FROM tblARCreditMemoHdr")
            sb.Append(" LEFT JOIN tblARInvoice ON dbo.tblARInvoice.InvoiceNo = dbo.tblARCreditMemoHdr.InvoiceNo ")
            sb.Append(" INNER JOIN dbo.tblARCreditMemoDtl ON dbo.tblARCreditMemoHdr.CreditMemoUID = dbo.tblARCreditMemoDtl.CreditMemoUID")
            sb.Append(" LEFT JOIN tblInvItem ON dbo.tblARCreditMemoDtl.ItemUID = tblInvItem.ItemUID")
            sb.Append(" LEFT JOIN tblInvTranUM ON tblInvItem.ItemUID = tblInvTranUM.ItemUID")
            sb.Append(" WHERE tblARCreditMemoHdr.Status >= 7 ")
            sb.Append(" AND tblARCreditMemoHdr.DeleteMark = 0 ")
            sb.Append(" AND tblARCreditMemoHdr.CompanyUID = " & company_id & ") tblARCreditMemoDisplay_2")

            ' The derived table takes DeleteMark, CompanyUID and BranchUID from the linked
            ' invoice, while this ON compares them with the memo header's values. A memo with no
            ' matching invoice (NULLs), or whose invoice differs in these, drops out.
            sb.Append(" ON dbo.tblARCreditMemoHdr.DeleteMark = tblARCreditMemoDisplay_2.DeleteMark AND dbo.tblARCreditMemoHdr.CompanyUID = tblARCreditMemoDisplay_2.CompanyUID AND dbo.tblARCreditMemoHdr.BranchUID = tblARCreditMemoDisplay_2.BranchUID AND dbo.tblARCreditMemoHdr.CreditMemoDate = tblARCreditMemoDisplay_2.TranDate  INNER JOIN dbo.tblARCreditMemoDtl ON dbo.tblARCreditMemoHdr.CreditMemoUID = dbo.tblARCreditMemoDtl.CreditMemoUID AND tblARCreditMemoDisplay_2.ItemDescription = dbo.tblARCreditMemoDtl.ItemDescription AND tblARCreditMemoDisplay_2.UoM = dbo.tblARCreditMemoDtl.UoM ")
            sb.Append(" LEFT JOIN dbo.tblARInvoice ON dbo.tblARInvoice.InvoiceNo = dbo.tblARCreditMemoHdr.InvoiceNo")
            sb.Append(" WHERE tblARCreditMemoHdr.Status >= 6")

            sb.Append(" AND dbo.tblARInvoice.ReversedDate IS NULL")
            ' The same extra clause is applied here. tblARInvoice in this branch is the invoice
            ' linked through the memo's InvoiceNo, so invoice conditions filter memos by their
            ' linked invoice.
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" " & strmasterwhereclause)
            End If
            sb.Append(" GROUP BY tblARCreditMemoDisplay_2.ItemDescription, dbo.tblARCreditMemoHdr.CreditMemoNo, dbo.tblARCreditMemoHdr.CreditMemoDate ")
            sb.Append(" , tblARCreditMemoDisplay_2.ItemUID ")
            sb.Append(" , tblARCreditMemoDisplay_2.Category ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = gCommandTimeOut
            da.Fill(ds, "GET_SALES_BY_ITEM_SUMMARY")

            'Dispose
            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing

        Catch ex As Exception
            gbError = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Dispose
            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing
        End Try
        Return ds
    End Function
#End Region

#End Region

#End Region

End Class

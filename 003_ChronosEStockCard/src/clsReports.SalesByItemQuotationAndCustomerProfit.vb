' Builds SQL sales and profitability reports and fills them into the "Table" table of the caller's
' DataSet, returning that DataSet. Each method adds an optional TOP n, concatenates the text with
' the company id and caller filters, opens the DBsetting connection, fills with gdCommandTimeout
' and closes. Item details and customer profitability join AR invoices with a second invoice
' source through UNION ALL, rewriting the caller's "i." filters to "m." for the second branch.
' Cost comes from the latest cost ledger row (highest Id, analysis 1) dated on or before the line
' or invoice date, or 0 if there is none. On error a dialog shows the message and the DataSet is
' returned as is.
Imports Chronos.EStockCard.clsGlobal
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class clsReports

#Region "Profit and Loss"

#Region "Sales By Item Details"

    ''' <summary>
    ''' Returns per-item quantity, total cost, total amount and profit. Example: one line with qty
    ''' 3, cost 10 and amount 50, plus one doctype 1 line with qty 1, cost 10 and amount 20, gives
    ''' Qty 2, TotalCost 20, TotalAmount 70 and Profit 50. Only quantity is negated, not the amount.
    ''' </summary>
    Public Function GetSalesByItemDetails(ByRef dbconn As DBsetting, _
                                          ByVal company_id As Integer, _
                                          ByVal ds As DataSet, _
                                          Optional ByVal strmasterwhereclause As String = "", _
                                          Optional ByVal strmasterwhereclause2 As String = "", _
                                          Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim clCustomInfoOp As New clsCustomInfoOp

        ' Loads the "Sales" custom label set and reserves DocTypeCode and DocType. The generated
        ' column strings are inserted into both branches' select lists and GROUP BY.
        clCustomInfoOp.RestoreCustomLName("Sales")
        clCustomInfoOp.ReserveColStr("DocTypeCode,DocType")

        Dim strRowLimit As String = ""

        ' TOP n is written into each SELECT of the UNION ALL, so the result can hold up to twice n
        ' rows.
        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try

            da = New SqlClient.SqlDataAdapter
            sb = New System.Text.StringBuilder

            sb.Append("Select " & strRowLimit & vbCrLf)
            sb.Append("     x.ItemKey, x.ItemCode, x.Description, sum(x.Qty) Qty, sum(x.Cost * x.Qty) TotalCost, sum(x.Amount) TotalAmount,Sum(x.Amount) - sum(x.Cost * x.Qty) Profit, x.UOMCode" & vbCrLf)
            sb.Append("from (" & vbCrLf)
            sb.Append("     Select i.company_id, i.branch_id, id.item_id ItemKey, id.item_code ItemCode, " & vbCrLf)
            sb.Append("     id.item_name Description, case i.doctype_id when 1 then -id.qty else id.qty end as Qty, ISNULL(id.price,0) Amount, i.uomcode ")
            sb.Append("     , i.currencycode CurrencyCode " & vbCrLf)
            sb.Append("     ,i.DocType_id, DocTypeCode, DocType " & clCustomInfoOp.GetColStrBuilderAs & vbCrLf)
            ' The correlated lookup picks the newest ledger cost (by Id) dated no later than the
            ' line's dateadded. ISNULL turns "no ledger row" into a cost of 0.
            sb.Append("        ,isnull((select Top 1 lc.cost from tblBOItemCostLedger lc Where lc.item_id = id.item_id And lc.analysis_id = 1 " & vbCrLf)
            sb.Append("         And lc.costdate <= id.dateadded and lc.company_id = " & company_id & " Order By Id Desc),0) COST" & vbCrLf & "     from tblBOArInvoiceDet id inner join tblBOArInvoice i on i.branch_id = id.branch_id and i.ArInvoiceKey = id.ArInvoiceKey and i.Company_id = " & company_id & vbCrLf)
            sb.Append("         and i.enable = 1 and isnull(i.void, 0) = 0" & vbCrLf)
            sb.Append("         and id.Enable = 1 and isnull(id.void, 0) = 0" & vbCrLf)
            ' Keeps only AR invoice lines that have a matching link row in tblBOARInvoice_SO_DR.
            sb.Append("         and exists (Select id_det from tblBOARInvoice_SO_DR where tblBOARInvoice_SO_DR.branch_id = id.branch_id and ARInvoiceKey = id.ArInvoiceKey and arinvoice_det_id = id.id )" & vbCrLf)
            sb.Append(" inner join tblBODoctype dt on dt.company_id = i.company_id and dt.doctype_id = i.doctype_id " & vbCrLf)

            ' The clause is appended to the ON of the doctype inner join, which filters just as a
            ' WHERE would. It may use the aliases i, id and dt.
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strmasterwhereclause)
            End If
            sb.Append(" ) x" & vbCrLf & " Group by x.ItemKey, x.ItemCode, x.Description, x.UOMCode " & clCustomInfoOp.GetColStrBuilder & vbCrLf)
            sb.Append(" Union All " & vbCrLf)
            sb.Append("Select " & strRowLimit & vbCrLf)
            sb.Append("     x.ItemKey, x.ItemCode, x.Description, sum(x.Qty) Qty, sum(x.Cost * x.Qty) TotalCost, sum(x.Amount) TotalAmount,Sum(x.Amount) - sum(x.Cost * x.Qty) Profit, x.UOMCode" & vbCrLf)
            sb.Append("from (" & vbCrLf)
            sb.Append("   Select m.company_id, m.branch_id, id.item_id ItemKey, id.item_code ItemCode, " & vbCrLf)
            sb.Append("     id.item_name Description, case m.doctype_id when 1 then -id.qty else id.qty end as Qty, ISNULL(id.price,0) Amount, m.uomcode " & vbCrLf)
            sb.Append("     , m.currencycode CurrencyCode " & vbCrLf)
            sb.Append("     ,m.DocType_id, DocTypeCode, DocType " & clCustomInfoOp.GetColStrBuilderAs & vbCrLf)
            sb.Append("        ,isnull((select Top 1 lc.cost from tblBOItemCostLedger lc Where lc.item_id = id.item_id And lc.analysis_id = 1 " & vbCrLf)
            sb.Append("         And lc.costdate <= m.arinvoicedate and lc.company_id = " & company_id & " Order By Id Desc),0) COST" & vbCrLf & "     from tblBOSalesInvoice m inner join tblBOSalesInvoiceDet id on m.branch_id = id.branch_id and m.SalesInvoiceKey = id.SalesInvoiceKey and m.Company_id = " & company_id & vbCrLf)
            sb.Append(" inner join tblBODoctype dt on dt.company_id = m.company_id and dt.doctype_id = m.doctype_id " & vbCrLf)

            ' Every occurrence of the characters "i." is replaced with "m.", not only alias
            ' prefixes, so column names containing that text change as well.
            If strmasterwhereclause2.ToString <> String.Empty Then
                If strmasterwhereclause2.Contains("i.") = True Then
                    strmasterwhereclause2 = strmasterwhereclause2.Replace("i.", "m.")
                End If
                sb.Append(" and " & strmasterwhereclause2)
            End If
            sb.Append(" ) x" & vbCrLf & " Group by x.ItemKey, x.ItemCode, x.Description, x.UOMCode " & clCustomInfoOp.GetColStrBuilder & vbCrLf)

            dbconn.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = gdCommandTimeout

            da.Fill(ds, "Table")

            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing

        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        Finally
            ' Releases the custom info reference on both the success and the error path.
            clCustomInfoOp = Nothing
        End Try

        Return ds
    End Function

#End Region

#Region "Sales By Quotation Summary"

    ''' <summary>
    ''' Groups valid quotations of one company by fiscal year, quarter and t.Qty, summing the
    ''' quotation amount and the linked sales order quantity and amount. ISNULL gives 0 when there
    ''' is none.
    ''' </summary>
    Public Function GetSalesQuotationSummary(ByRef dbconn As DBsetting, _
                                             ByVal company_id As Integer, _
                                             ByVal ds As DataSet, _
                                             Optional ByVal strmasterwhereclause As String = "", _
                                             Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strRowLimit As String = ""

        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try

            da = New SqlClient.SqlDataAdapter
            sb = New System.Text.StringBuilder

            sb.Append("Select " & strRowLimit & vbCrLf)
            sb.Append("     t.fiscalyear [YEAR] ,t.Qtr, t.Qty [Quotation No], sum(t.Amount) [Quotation Amount]" & vbCrLf)
            sb.Append(" , sum(isnull(s.qty,0)) [SO Qty], Sum(isnull(s.TotalAmount, 0)) [SO Amount]" & vbCrLf)
            sb.Append(" from vw_IN_SalesQuotation t" & vbCrLf)
            sb.Append(" inner join tblBOQuotation q on q.branch_id = t.branch_id and q.QuotationKey = t.QuotationKey" & vbCrLf)
            ' When a quotation matches several rows in the SO view, its amount is counted once per
            ' match in [Quotation Amount].
            sb.Append(" left join vw_IN_SOInQuotation s on s.branch_id = q.branch_id and s.quotationID = t.QuotationKey" & vbCrLf)
            sb.Append(" where t.Enable = 1 and t.void = 0 and t.company_id = " & company_id & vbCrLf)
            ' The clause is appended to the WHERE with "And" and may use the aliases t, q and s.
            If strmasterwhereclause.ToString <> String.Empty Then
                sb.Append(" And " & strmasterwhereclause)
            End If
            sb.Append(" group by t.fiscalyear ,t.Qtr, t.Qty" & vbCrLf)
            sb.Append(" order by t.fiscalyear ,t.Qtr" & vbCrLf)

            dbconn.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = gdCommandTimeout

            da.Fill(ds, "Table")

            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing

        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try

        Return ds
    End Function

#End Region

#Region "Customer Profitability Detail"

    ''' <summary>
    ''' Returns one row per AR invoice line and per retail sales line, with customer, signed
    ''' quantity and amount, looked-up cost, and the customer's total returns. sCost is inserted as
    ''' the selected expression of the cost lookup.
    ''' </summary>
    Public Function GetCustomerProfitabilityDetail(ByRef dbconn As DBsetting, _
                                                   ByVal company_id As Integer, _
                                                   ByVal ds As DataSet, _
                                                   ByVal sCost As String, _
                                                   ByVal sCostFieldName As String, _
                                                   ByVal sCostFieldGroup As String, _
                                                   Optional ByVal strMasterWhereclause As String = "", _
                                                   Optional ByVal strDetailWhereclause As String = "", _
                                                   Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strRowLimit As String = ""

        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try

            da = New SqlClient.SqlDataAdapter
            sb = New System.Text.StringBuilder

            ' An empty sCost falls back to the ledger's Cost column, so the lookup always selects
            ' something.
            If sCost = "" Then sCost = "Cost"

            ' [Return] is a per-customer total repeated on every line of that customer. Example:
            ' three lines for a customer with returns of 120 each show 120.
            sb.Append("Select " & strRowLimit & " x.customerkey as 'salestab-customerkey', x.*, isnull(r.credit_total,0) [Return]" & vbCrLf)
            sb.Append(" from " & vbCrLf)
            sb.Append(" (Select i.company_id, i.branch_id, i.CustomerKey, k.customer_code [Customer Code], " & vbCrLf)
            sb.Append("     k.customer_name [Customer Name], d.item_name [Item Description], " & vbCrLf)
            sb.Append("     case i.doctype_id when 1 then (-d.qty) else d.qty end as [Qty Sold], " & vbCrLf)
            sb.Append("     d.item_id Itemkey, d.Item_code ItemID, " & vbCrLf)
            sb.Append("     case i.doctype_id when 1 then (-d.Price) else d.Price end as Amount, " & vbCrLf)
            sb.Append("     isnull((select Top 1 " & sCost & " from tblBOItemCostLedger lc Where lc.item_id = d.item_id And lc.analysis_id = 1 " & vbCrLf)
            sb.Append("     And lc.costdate <= d.dateadded and lc.company_id = " & company_id & " ORDER By Id Desc),0) [Cost]" & vbCrLf)
            sb.Append(" from tblBOArInvoiceDet d " & vbCrLf)
            sb.Append("     inner join tblBOArInvoice i " & vbCrLf)
            ' Only AR invoices with a null CO_branch_id and a null CO_ArInvoiceKey are included.
            sb.Append("         on i.branch_id = d.branch_id and i.ArInvoiceKey = d.ArInvoiceKey and i.CO_branch_id is null and i.CO_ArInvoiceKey is null " & vbCrLf)
            sb.Append("         and i.Company_id = " & company_id & " and i.enable = 1 and isnull(i.void, 0) = 0" & vbCrLf)
            sb.Append("         and d.Enable = 1 and isnull(d.void, 0) = 0" & vbCrLf)
            ' Both clauses are appended to the inner join's ON condition. The master clause uses
            ' alias i and the detail clause uses alias d.
            If strMasterWhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strMasterWhereclause)
            End If
            If strDetailWhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strDetailWhereclause)
            End If
            ' A LEFT JOIN keeps lines whose customer record is missing, with a null code and name.
            sb.Append("     left join tblBOCustomer k on k.Company_id = i.Company_id and k.CustomerKey = i.CustomerKey" & vbCrLf)
            sb.Append(" Union All " & vbCrLf)
            sb.Append(" Select m.company_id, m.branch_id, m.CustomerKey, k.customer_code [Customer Code], " & vbCrLf)
            sb.Append("     k.customer_name [Customer Name], d.item_name [Item Description], " & vbCrLf)
            sb.Append("     case m.doctype_id when 1 then (-d.qty) else d.qty end as [Qty Sold], " & vbCrLf)
            sb.Append("     d.item_id Itemkey, d.Item_code ItemID, " & vbCrLf)
            sb.Append("     case m.doctype_id when 1 then (-d.Price) else d.Price end as Amount, " & vbCrLf)
            sb.Append("     isnull((select Top 1 " & sCost & " from tblBOItemCostLedger lc Where lc.item_id = d.item_id And lc.analysis_id = 1 " & vbCrLf)
            sb.Append("     And lc.costdate <= m.ARinvoicedate and lc.company_id = " & company_id & " ORDER By Id Desc),0) [Cost]" & vbCrLf)
            sb.Append(" from tblBORetailSalesInvoice m " & vbCrLf)
            sb.Append("     inner join tblBORetailSalesInvoiceDet d on m.branch_id = d.branch_id and m.SalesInvoiceKey = d.SalesInvoiceKey and m.Company_id = " & company_id & vbCrLf)
            ' For the retail branch, the master clause has "i." rewritten to "m.". The detail
            ' clause is reused unchanged because both branches alias the lines as d.
            If strMasterWhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strMasterWhereclause.Replace("i.", "m."))
            End If
            If strDetailWhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strDetailWhereclause)
            End If
            sb.Append("     left join tblBOCustomer k on k.Company_id = m.Company_id and k.CustomerKey = m.CustomerKey)  x" & vbCrLf)
            ' Sums return line amounts per company and customer over enabled, non-void return
            ' invoices. Customers with no returns get 0 through the ISNULL above.
            sb.Append(" left Join (Select r.company_id, rd.customerkey, sum(rd.amount) [credit_total] from tblBOARReturnInvDet rd " & vbCrLf)
            sb.Append(" inner join tblBOARReturnInv r on r.branch_id = rd.branch_id and r.ArReturnInvKey = rd.ArReturnInvKey " & vbCrLf)
            sb.Append("     and r.enable = 1 and r.void = 0" & vbCrLf)
            sb.Append(" Group By r.Company_id, rd.customerkey) r on r.Company_id = x.Company_id and r.customerkey = x.customerkey" & vbCrLf)
            sb.Append(" order by x.customerkey" & vbCrLf)

            dbconn.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = gdCommandTimeout

            da.Fill(ds, "Table")

            da.Dispose()
            dbconn.CloseDB()

            sb = Nothing

        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try

        Return ds
    End Function

#End Region

#End Region

End Class

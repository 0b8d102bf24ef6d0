' Builds and runs one SQL Server query that totals sales tax and purchase tax per tax group for a
' single company, and loads the result into a caller-supplied DataSet as table "Tax". The sales
' half sums tax on non-canceled invoices plus tax allocated to non-canceled customer collections;
' the purchase half does the same for purchases and supplier payments. Each half starts from every
' tax group joined to its authority, so a group with no activity still appears with zero totals.
' The two halves are stacked with UNION ALL and sorted by tax group ID. Class-level members supply
' the adapter, SQL builder, command timeout and error flag, and the connection is opened and
' closed around a single fill.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors

Partial Public Class clsReports

#Region "Tax Summary Report"

    'Sales Tax Summary
    Public Function GetSalesTaxSummary(ByRef dbconn As DBsetting, _
                                       ByVal company_id As Integer, _
                                       ByVal ds As DataSet, _
                                       Optional ByVal strwhereclause As String = "", _
                                       Optional ByVal strwhereclause2 As String = "", _
                                       Optional ByVal intRowLimit As Integer = -1) _
                            As DataSet
        ' With the default of -1 no row cap is added; any other value, such as 10, becomes " TOP
        ' 10" in the outermost SELECT, so it limits rows of the combined sales-and-purchase
        ' result, not of either half.
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then
            strLimit = " TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            strSQL = New StringBuilder
            ' The outer SELECT wraps the whole UNION so the row limit and the final ORDER BY apply
            ' once, to both halves together.
            strSQL.Append("SELECT" & strLimit & " * FROM (" & vbCrLf)
            strSQL.Append("SELECT " & vbCrLf)
            strSQL.Append("	Tax.ID" & vbCrLf)
            strSQL.Append("	,Tax.Name" & vbCrLf)
            strSQL.Append("	,Tax.Description" & vbCrLf)
            strSQL.Append("	,Tax.RateFigure" & vbCrLf)
            strSQL.Append("	,Ass.Name AS Authority" & vbCrLf)
            ' IsNull turns the NULL sums produced by the left outer join into 0 for tax groups
            ' with no matching sales rows.
            strSQL.Append("	,IsNull(sum(sales.SalesValue),0) AS TotalSales" & vbCrLf)
            strSQL.Append("	,IsNull(sum(sales.TaxValue),0) AS TotalTaxSales" & vbCrLf)
            strSQL.Append("FROM" & vbCrLf)
            strSQL.Append("	TaxGroup Tax" & vbCrLf)
            ' The inner join means a tax group whose AuthorityID matches no AssetLiabilityGroup
            ' row is left out of both halves of the result.
            strSQL.Append("INNER JOIN AssetLiabilityGroup Ass ON Tax.AuthorityID = Ass.ID" & vbCrLf)
            strSQL.Append("LEFT OUTER JOIN (" & vbCrLf)
            strSQL.Append("		SELECT" & vbCrLf)
            strSQL.Append("			SalesInvoice.ID" & vbCrLf)
            strSQL.Append("			,SalesInvoice.CompanyID" & vbCrLf)
            strSQL.Append("			,SalesInvoiceTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("			,SalesInvoiceTaxGroup.TaxValue" & vbCrLf)
            strSQL.Append("			,CAST(SalesInvoice.SalesDate AS DATE) AS SalesDate" & vbCrLf)
            ' Recovers the taxable base from the tax amount: a TaxValue of 12 with a MultiFactor
            ' of 0.12 gives a SalesValue of 100. Under default settings, a MultiFactor of zero
            ' makes SQL Server raise a divide-by-zero error, which ends up in the Catch below.
            strSQL.Append("			,SalesInvoiceTaxGroup.TaxValue" & vbCrLf & "			/ SalesInvoiceTaxGroup.MultiFactor AS 'SalesValue'" & vbCrLf)
            strSQL.Append("		FROM" & vbCrLf)
            strSQL.Append("			SalesInvoice" & vbCrLf)
            strSQL.Append("		INNER JOIN SalesInvoiceTaxGroup" & vbCrLf)
            strSQL.Append("			ON SalesInvoice.ID = SalesInvoiceTaxGroup.SalesInvoiceID" & vbCrLf)
            strSQL.Append("		WHERE" & vbCrLf)
            strSQL.Append("			SalesInvoice.CompanyID = " & company_id & vbCrLf)
            ' The caller's filter is spliced in as raw SQL after the company test, and the same
            ' text is reused in the collection branch, so it may only name columns reachable in
            ' both branches, such as SalesInvoice columns.
            If strwhereclause.ToString <> String.Empty Then strSQL.Append("		AND " & strwhereclause)
            strSQL.Append("			AND SalesInvoice.CanceledID IS NULL" & vbCrLf)
            ' UNION ALL keeps every row, so tax on an invoice and tax allocated to a collection
            ' against that invoice both add to the same tax group's totals.
            strSQL.Append("		UNION ALL" & vbCrLf)
            strSQL.Append("		SELECT" & vbCrLf)
            strSQL.Append("			CustomerCollection.ID" & vbCrLf)
            strSQL.Append("			,CustomerCollection.CompanyID" & vbCrLf)
            strSQL.Append("			,SalesInvoiceTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("			,collection_tax.TaxValueApplicable AS TaxValue" & vbCrLf)
            strSQL.Append("			,CAST(CustomerCollection.CollectionDate AS DATE) AS SalesDate" & vbCrLf)
            strSQL.Append("			,collection_tax.TaxValueApplicable / SalesInvoiceTaxGroup.MultiFactor AS 'SalesValue'" & vbCrLf)
            strSQL.Append("		FROM" & vbCrLf)
            strSQL.Append("			CustomerCollection" & vbCrLf)
            strSQL.Append("		INNER JOIN CustomerCollectionDetail ON CustomerCollection.ID = CustomerCollectionDetail.CustomerCollectionID" & vbCrLf)
            strSQL.Append("		INNER JOIN SalesInvoice ON CustomerCollectionDetail.SalesInvoiceID = SalesInvoice.ID" & vbCrLf)
            ' This derived table collapses an invoice's tax lines to one row per invoice and tax
            ' group, so joining it cannot repeat a collection allocation once per tax line; MAX
            ' picks a single MultiFactor for that group.
            strSQL.Append("		INNER JOIN (" & vbCrLf)
            strSQL.Append("			SELECT" & vbCrLf)
            strSQL.Append("				SalesInvoice.ID" & vbCrLf)
            strSQL.Append("				,SalesInvoice.CompanyID" & vbCrLf)
            strSQL.Append("				,SalesInvoiceTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("				,sum(SalesInvoiceTaxGroup.TaxValue) AS TaxValue" & vbCrLf)
            strSQL.Append("				,sum(SalesInvoiceTaxGroup.TaxValue / SalesInvoiceTaxGroup.MultiFactor) AS 'SalesValue'" & vbCrLf)
            strSQL.Append("				,MAX(SalesInvoiceTaxGroup.MultiFactor) AS MultiFactor" & vbCrLf)
            strSQL.Append("			FROM" & vbCrLf)
            strSQL.Append("				SalesInvoice" & vbCrLf)
            strSQL.Append("			INNER JOIN SalesInvoiceTaxGroup" & vbCrLf)
            strSQL.Append("				ON SalesInvoice.ID = SalesInvoiceTaxGroup.SalesInvoiceID" & vbCrLf)
            strSQL.Append("			WHERE" & vbCrLf)
            strSQL.Append("				SalesInvoice.CompanyID = " & company_id & vbCrLf)
            strSQL.Append("                GROUP BY" & vbCrLf)
            strSQL.Append("				SalesInvoice.ID" & vbCrLf)
            strSQL.Append("				,SalesInvoice.CompanyID" & vbCrLf)
            strSQL.Append("				,SalesInvoiceTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("		) SalesInvoiceTaxGroup ON SalesInvoice.ID = SalesInvoiceTaxGroup.ID" & vbCrLf)
            ' An allocation counts only when its tax group matches one the invoice carries, and
            ' its TaxValueApplicable is divided by that group's MultiFactor to give the collected
            ' base.
            strSQL.Append("		INNER JOIN CustomerCollectionTaxAllocation collection_tax ON collection_tax.CustomerCollectionDetailID = CustomerCollectionDetail.ID" & vbCrLf)
            strSQL.Append("			AND SalesInvoiceTaxGroup.TaxGroupID = collection_tax.TaxGroupID" & vbCrLf)
            strSQL.Append("		WHERE" & vbCrLf)
            strSQL.Append("			CustomerCollection.CompanyID = " & company_id & vbCrLf)
            If strwhereclause.ToString <> String.Empty Then strSQL.Append("                And " & strwhereclause)
            strSQL.Append("			AND CustomerCollection.CanceledID IS NULL" & vbCrLf)
            ' The outer join keeps every tax group, and the GROUP BY below folds all of a group's
            ' invoice and collection rows into one sales row.
            strSQL.Append(") Sales ON Tax.ID = Sales.TaxGroupID" & vbCrLf)
            strSQL.Append("GROUP BY" & vbCrLf)
            strSQL.Append("	Tax.ID" & vbCrLf)
            strSQL.Append("	,Tax.Name" & vbCrLf)
            strSQL.Append("	,Tax.Description" & vbCrLf)
            strSQL.Append("	,Tax.RateFigure" & vbCrLf)
            strSQL.Append("	,Ass.Name" & vbCrLf)
            ' The trailing line break ends this SQL line comment; without it, the UNION ALL that
            ' follows would be commented out of the query.
            strSQL.Append("--Purchaser Section" & vbCrLf)
            ' Column names of a UNION come from its first SELECT, so TotalPurchase and
            ' TotalTaxPurchase arrive in the DataSet as TotalSales and TotalTaxSales. Each tax
            ' group therefore yields two rows with the same ID and the same descriptive columns,
            ' one from each half.
            strSQL.Append("UNION ALL" & vbCrLf)
            strSQL.Append("SELECT " & vbCrLf)
            strSQL.Append("	Tax.ID" & vbCrLf)
            strSQL.Append("	,Tax.Name" & vbCrLf)
            strSQL.Append("	,Tax.Description" & vbCrLf)
            strSQL.Append("	,Tax.RateFigure" & vbCrLf)
            strSQL.Append("	,Ass.Name AS Authority" & vbCrLf)
            strSQL.Append("	,IsNull(sum(purchase.PurchaseValue),0) AS TotalPurchase" & vbCrLf)
            strSQL.Append("	,IsNull(sum(purchase.TaxValue),0) AS TotalTaxPurchase" & vbCrLf)
            strSQL.Append("FROM" & vbCrLf)
            strSQL.Append("	TaxGroup Tax" & vbCrLf)
            strSQL.Append("	INNER JOIN AssetLiabilityGroup Ass ON Tax.AuthorityID = Ass.ID" & vbCrLf)
            strSQL.Append("LEFT OUTER JOIN (" & vbCrLf)
            strSQL.Append("		SELECT" & vbCrLf)
            strSQL.Append("			Purchase.ID" & vbCrLf)
            strSQL.Append("			,Purchase.CompanyID" & vbCrLf)
            strSQL.Append("			,PurchaseTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("			,PurchaseTaxGroup.TaxValue" & vbCrLf)
            strSQL.Append("			,CAST(Purchase.PurchaseDate AS DATE) AS PurchaseDate" & vbCrLf)
            strSQL.Append("			,PurchaseTaxGroup.TaxValue" & vbCrLf & "			/ PurchaseTaxGroup.MultiFactor AS 'PurchaseValue'" & vbCrLf)
            strSQL.Append("		FROM" & vbCrLf)
            strSQL.Append("			Purchase" & vbCrLf)
            strSQL.Append("		INNER JOIN PurchaseTaxGroup" & vbCrLf)
            strSQL.Append("			ON Purchase.ID = PurchaseTaxGroup.PurchaseID" & vbCrLf)
            strSQL.Append("		WHERE" & vbCrLf)
            strSQL.Append("			Purchase.CompanyID = " & company_id & vbCrLf)
            ' Purchase-side filtering uses strwhereclause2, applied to both the purchase and
            ' supplier-payment branches, so it must name only columns valid in each, such as
            ' Purchase columns.
            If strwhereclause2.ToString <> String.Empty Then strSQL.Append("		AND " & strwhereclause2)
            strSQL.Append("			AND Purchase.CanceledID IS NULL" & vbCrLf)
            strSQL.Append("		UNION ALL" & vbCrLf)
            strSQL.Append("		SELECT" & vbCrLf)
            strSQL.Append("			SupplierPayment.ID" & vbCrLf)
            strSQL.Append("			,SupplierPayment.CompanyID" & vbCrLf)
            strSQL.Append("			,PurchaseTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("			,supplier_tax.TaxValueApplicable AS TaxValue" & vbCrLf)
            strSQL.Append("			,CAST(SupplierPayment.PaymentDate AS DATE) AS PurchaseDate" & vbCrLf)
            strSQL.Append("			,supplier_tax.TaxValueApplicable / PurchaseTaxGroup.MultiFactor AS 'PurchaseValue'" & vbCrLf)
            strSQL.Append("		FROM" & vbCrLf)
            strSQL.Append("			SupplierPayment" & vbCrLf)
            strSQL.Append("		INNER JOIN SupplierPaymentDetail ON SupplierPayment.ID = SupplierPaymentDetail.SupplierPaymentID" & vbCrLf)
            strSQL.Append("		INNER JOIN Purchase ON SupplierPaymentDetail.PurchaseID = Purchase.ID" & vbCrLf)
            ' Same per-purchase, per-tax-group collapse as on the sales side, so each supplier
            ' payment allocation joins to exactly one row and takes that group's MultiFactor.
            strSQL.Append("		INNER JOIN (" & vbCrLf)
            strSQL.Append("			SELECT" & vbCrLf)
            strSQL.Append("				Purchase.ID" & vbCrLf)
            strSQL.Append("				,Purchase.CompanyID" & vbCrLf)
            strSQL.Append("				,PurchaseTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("				,sum(PurchaseTaxGroup.TaxValue) AS TaxValue" & vbCrLf)
            strSQL.Append("				,sum(PurchaseTaxGroup.TaxValue / PurchaseTaxGroup.MultiFactor) AS 'PurchaseValue'" & vbCrLf)
            strSQL.Append("				,MAX(PurchaseTaxGroup.MultiFactor) AS MultiFactor" & vbCrLf)
            strSQL.Append("			FROM" & vbCrLf)
            strSQL.Append("				Purchase" & vbCrLf)
            strSQL.Append("			INNER JOIN PurchaseTaxGroup" & vbCrLf)
            strSQL.Append("				ON Purchase.ID = PurchaseTaxGroup.PurchaseID" & vbCrLf)
            strSQL.Append("			WHERE" & vbCrLf)
            strSQL.Append("				Purchase.CompanyID = " & company_id & vbCrLf)
            strSQL.Append("			GROUP BY" & vbCrLf)
            strSQL.Append("				Purchase.ID" & vbCrLf)
            strSQL.Append("				,Purchase.CompanyID" & vbCrLf)
            strSQL.Append("				,PurchaseTaxGroup.TaxGroupID" & vbCrLf)
            strSQL.Append("		) PurchaseTaxGroup ON Purchase.ID = PurchaseTaxGroup.ID" & vbCrLf)
            ' A payment allocation counts only when its tax group is one the purchase carries; its
            ' TaxValueApplicable divided by MultiFactor gives the paid base.
            strSQL.Append("		INNER JOIN SupplierPaymentTaxAllocation supplier_tax ON supplier_tax.SupplierPaymentDetailID = SupplierPaymentDetail.ID" & vbCrLf)
            strSQL.Append("			AND PurchaseTaxGroup.TaxGroupID = supplier_tax.TaxGroupID" & vbCrLf)
            strSQL.Append("		WHERE" & vbCrLf)
            strSQL.Append("			SupplierPayment.CompanyID = " & company_id & vbCrLf)
            If strwhereclause2.ToString <> String.Empty Then strSQL.Append("                And " & strwhereclause2)
            strSQL.Append("			AND SupplierPayment.CanceledID IS NULL" & vbCrLf)
            strSQL.Append(") purchase ON Tax.ID = purchase.TaxGroupID" & vbCrLf)
            strSQL.Append("GROUP BY" & vbCrLf)
            strSQL.Append("	Tax.ID" & vbCrLf)
            strSQL.Append("	,Tax.Name" & vbCrLf)
            strSQL.Append("	,Tax.Description" & vbCrLf)
            strSQL.Append("	,Tax.RateFigure" & vbCrLf)
            strSQL.Append("	,Ass.Name" & vbCrLf)
            ' Ordering by ID puts a tax group's sales row and purchase row next to each other;
            ' which of the pair comes first is not fixed by the query.
            strSQL.Append(") TaxSummary ORDER BY TaxSummary.ID ")

            ' The connection is opened only after the text is fully built, and it is closed on
            ' both the success path and the error path.
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQL.ToString
            da.SelectCommand.CommandTimeout = command_timeout
            ' Rows go into a table named "Tax" in the caller's DataSet; if that table already
            ' exists, Fill adds rows to it rather than replacing it.
            da.Fill(ds, "Tax")

            da.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            ' On failure the error flag is set and a message box is shown instead of rethrowing,
            ' so callers must check error_found. The DataSet is still returned, possibly without a
            ' "Tax" table.
            error_found = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try

        ' Returns the same DataSet object that was passed in, so the caller may also read results
        ' from its own reference.
        Return ds
    End Function

#End Region

End Class

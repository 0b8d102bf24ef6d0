' Searches and checks sales invoices using ADO.NET adapters over SQL Server tables, returning
' DataSets or Booleans. GetSalesInvoiceDetail builds a filtered revision search on the instance's
' objDBsetting connection. The shared methods take a DBsetting from the caller and open and close
' it themselves, so each call stands alone. IsInvoiceAlreadyConvertFromDOBefore and
' IsInvoiceFullyDeliver answer yes/no questions about delivery orders and remaining quantities.
' Lookup_Invoice_List lists completed invoices together with their company profile fields.
Imports System.Data.SqlClient
Imports System.Text


Partial Public Class clsNewSalesInvoice

    ''' <summary>
    ''' Connection holder for the instance search; GetSalesInvoiceDetail opens and closes it around
    ''' its single Fill, while the shared methods use the DBsetting passed to them instead.
    ''' </summary>
    Dim objDBsetting As DBsetting


    ''' <summary>
    ''' Returns a DataSet with table "SELECTSalesInvoice" holding revision rows joined to their
    ''' SalesInvoice for one company, narrowed by every criterion that is not blank; the caller
    ''' supplies the criteria object and all its string members are trimmed.
    ''' </summary>
    Public Function GetSalesInvoiceDetail(ByVal company_id As Integer, _
                                               ByVal SearchSalesInvoiceCriteria As SearchSalesInvoiceCriteria) As DataSet




        Dim oDataAdapter As SqlDataAdapter = Nothing
        Dim oDataSet As DataSet = Nothing
        Dim sbSQL As StringBuilder = Nothing
        Dim strWhere As String

        Try
            oDataAdapter = New SqlDataAdapter
            oDataSet = New DataSet
            sbSQL = New StringBuilder
            ' Each clause below starts with " AND" and is appended after the company filter, so
            ' the order of clauses does not change the result.
            strWhere = String.Empty

            'SalesInvoice No --------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.strSoNo.Trim() <> String.Empty Then
                ' Text criteria match anywhere in the column, e.g. strSoNo "SI01" adds " AND
                ' SIR.sales_invoice_no_revision like '%SI01%'" after passing through
                ' Common.ReplaceSQLChar.
                strWhere = strWhere & " AND SIR.sales_invoice_no_revision like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.strSoNo) & "%'"
            End If

            'SalesInvoice CodeName --------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.strCustomer.Trim() <> String.Empty Then
                strWhere = strWhere & " AND SIR.customer_code_name like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.strCustomer) & "%'"
            End If

            'CreditSalesInvoice No --------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.strInvoiceNo.Trim() <> String.Empty Then
                strWhere = strWhere & " AND SIR.invoice_no like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.strInvoiceNo) & "%'"

            End If

            'Status ------------------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.strStatus.Trim() <> String.Empty Then
                strWhere = strWhere & " AND SIR.sales_invoice_status like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.strStatus) & "%'"
            End If

            'Customer Name --------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.CustomerName.Trim() <> String.Empty Then
                strWhere = strWhere & " AND SIR.customer_name like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.CustomerName) & "%'"
            End If

            'CreatorUser ----------------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.CreatorUser.Trim() <> String.Empty Then
                strWhere = strWhere & " AND SIR.creator_user_id like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.CreatorUser) & "%'"
            End If

            'ModUser --------------------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.ModUser.Trim() <> String.Empty Then
                strWhere = strWhere & " AND SIR.mod_user_id like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.ModUser) & "%'"
            End If

            'Sales Person --------------------------------------------------------------------------------------------------------------------------------
            If SearchSalesInvoiceCriteria.SalesPerson.Trim() <> String.Empty Then
                ' The only filter on the SalesInvoice side of the join; every other criterion
                ' reads the revision row.
                strWhere = strWhere & " AND SI.sales_person like '%" & Common.ReplaceSQLChar(SearchSalesInvoiceCriteria.SalesPerson) & "%'"
            End If

            'Document Date From-To --------------------------------------------------------------------------------------------------------------------------------
            If IsDate(SearchSalesInvoiceCriteria.TxnDateFrom) = True AndAlso _
            IsDate(SearchSalesInvoiceCriteria.TxnDateTo) = True Then

                ' A Date left at its default of midnight counts as unset, so the range applies
                ' only when both ends are given; BETWEEN includes both ends, so a To value at
                ' midnight admits only that exact moment of its day.
                If SearchSalesInvoiceCriteria.TxnDateFrom <> #12:00:00 AM# AndAlso SearchSalesInvoiceCriteria.TxnDateTo <> #12:00:00 AM# Then
                    strWhere = strWhere & " AND SIR.sales_invoice_date between '" _
                            & Format(SearchSalesInvoiceCriteria.TxnDateFrom, "yyyy-MM-dd HH:mm:ss") & "' AND '" _
                            & Format(SearchSalesInvoiceCriteria.TxnDateTo, "yyyy-MM-dd HH:mm:ss") & "' "
                End If
            End If

            sbSQL.Append("SELECT SIR.sales_invoice_no_revision ,SI.sales_person,SIR.invoice_no,SIR.sales_invoice_status, SIR.Remark ")
            sbSQL.Append(",SIR.remark,SIR.sales_invoice_date,SIR.customer_code_name,SIR.creator_user_id ")
            sbSQL.Append(",SIR.created_timestamp,SIR.mod_user_id,SIR.last_mod_timestamp ")
            ' The text ends in "AND" with no trailing space; the company clause below begins with
            ' spaces so the two do not run together.
            sbSQL.Append(",SIR.sales_invoice_no_revision,SIR.customer_name FROM SalesInvoiceRevision SIR , SalesInvoice SI WHERE  SIR.sales_invoice_no_revision = SI.sales_invoice_no_revision AND")
            sbSQL.Append("  SIR.company_id=" & company_id & "")


            'Search
            If strWhere.Trim() <> String.Empty Then
                sbSQL.Append(strWhere)
            End If

            objDBsetting.OpenDB()
            oDataAdapter.SelectCommand = New SqlClient.SqlCommand
            oDataAdapter.SelectCommand.Connection = objDBsetting.DBConnection
            oDataAdapter.SelectCommand.CommandText = sbSQL.ToString
            ' Adapter, connection close and builder release are repeated in the Catch so the
            ' connection is closed before the exception is rethrown to the caller.
            oDataAdapter.Fill(oDataSet, "SELECTSalesInvoice")
            oDataAdapter.Dispose()
            objDBsetting.CloseDB()
            sbSQL = Nothing
        Catch ex As Exception
            oDataAdapter.Dispose()
            objDBsetting.CloseDB()
            sbSQL = Nothing
            Throw
        End Try

        Return oDataSet
    End Function

    ''' <summary>
    ''' True when any SI_DO row links this invoice revision to a delivery order revision for the
    ''' company. A SqlException also yields True, so a failed lookup is reported the same way as an
    ''' existing link.
    ''' </summary>
    Public Shared Function IsInvoiceAlreadyConvertFromDOBefore(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal StrInvoiceNoRevision As String) As Boolean
        Try
            dbconn.OpenDB()
            Dim dsResult As New DataSet
            Dim daResult As New SqlDataAdapter
            daResult.SelectCommand = New SqlClient.SqlCommand
            With daResult.SelectCommand
                .Connection = dbconn.DBConnection
                .CommandType = CommandType.Text
                ' A Nothing revision number is sent as an empty string rather than DBNull.
                .Parameters.AddWithValue("@sales_invoice_no_revision", If(StrInvoiceNoRevision, String.Empty))
                .CommandText = "select count(do_no_revision) from SI_DO where sales_invoice_no_revision=@sales_invoice_no_revision and company_id=" & company_id & ""
                ' The Returns inside the With still run the Finally block, so the connection is
                ' closed on every path.
                If Common.GetInteger(.ExecuteScalar) > 0 Then
                    Return True
                End If
                Return False
            End With
        Catch ex As SqlException
            dbconn.CloseDB()
            Return True
        Finally
            dbconn.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Decides whether an invoice revision has no quantity left to deliver, returning True when the
    ''' summed active quantity is zero. Items joined to delivery orders are checked when any exist;
    ''' otherwise the invoice's own items are checked against warehouse transactions. A SqlException
    ''' returns True.
    ''' </summary>
    Public Shared Function IsInvoiceFullyDeliver(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal StrInvoiceNoRevision As String) As Boolean
        Try
            dbconn.OpenDB()
            Dim dsResult As New DataSet
            Dim daResult As New SqlDataAdapter
            daResult.SelectCommand = New SqlClient.SqlCommand
            With daResult.SelectCommand
                .Connection = dbconn.DBConnection
                .CommandType = CommandType.Text
                ' The same command object is reused for every later query, so this parameter stays
                ' attached as CommandText changes.
                .Parameters.AddWithValue("@sales_invoice_no_revision", If(StrInvoiceNoRevision, String.Empty))
                ' Only join rows with delete_status 0 count; if none remain, the method falls back
                ' to the InvoiceItem path.
                .CommandText = "select sales_invoice_no_item_no from SalesInvoiceJoinDOItem where sales_invoice_no_revision=@sales_invoice_no_revision and delete_status = 0 "
                daResult.Fill(dsResult, "SalesInvoiceJoinDOItem")
                If dsResult.Tables("SalesInvoiceJoinDOItem").Rows.Count = 0 Then
                    dsResult = Nothing
                    dsResult = New DataSet
                    ' The fallback reads item numbers from InvoiceItem, matched on
                    ' invoice_no_revision with the same parameter value.
                    .CommandText = "select sales_invoice_no_item_no from InvoiceItem where invoice_no_revision=@sales_invoice_no_revision"
                    daResult.Fill(dsResult, "InvoiceItem")

                    Dim strSalesInvoiceNoItemNo As String = String.Empty
                    ' Builds a comma separated, quoted IN list, e.g. rows A and B give 'A','B'.
                    For i As Integer = 0 To dsResult.Tables("InvoiceItem").Rows.Count - 1
                        If i <> 0 Then
                            strSalesInvoiceNoItemNo = strSalesInvoiceNoItemNo & ","
                        End If
                        strSalesInvoiceNoItemNo = strSalesInvoiceNoItemNo & "'" & Common.ReplaceSQLChar(dsResult.Tables("InvoiceItem").Rows(i)("sales_invoice_no_item_no").ToString()) & "'"
                    Next
                    ' An invoice with no items is reported as not fully delivered.
                    If strSalesInvoiceNoItemNo.Trim() = String.Empty Then
                        dbconn.CloseDB()
                        Return False
                    End If
                    ' The quantity filter uses the shared Common.COMPANY_ID value, not the
                    ' company_id argument; a sum of 0 means no active warehouse quantity remains.
                    .CommandText = "select SUM(warehouse_active_qty) from WarehouseTransactionDetail where sales_invoice_no_item_no IN (" & strSalesInvoiceNoItemNo & ") and company_id=" & Common.COMPANY_ID & ""
                    If Common.GetDouble(.ExecuteScalar) = 0 Then
                        dbconn.CloseDB()
                        daResult.Dispose()
                        If Not dsResult Is Nothing Then
                            dsResult.Dispose()
                        End If
                        Return True
                    Else
                        dbconn.CloseDB()
                        daResult.Dispose()
                        If Not dsResult Is Nothing Then
                            dsResult.Dispose()
                        End If
                        Return False
                    End If
                Else
                    Dim strSalesInvoiceJoinDONoItemNo As String = String.Empty
                    For i As Integer = 0 To dsResult.Tables("SalesInvoiceJoinDOItem").Rows.Count - 1
                        If i <> 0 Then
                            strSalesInvoiceJoinDONoItemNo = strSalesInvoiceJoinDONoItemNo & ","
                        End If
                        ' Each item number is quoted here, e.g. two rows give 'A','B'. The
                        ' InvoiceItem path quotes values the same way.
                        strSalesInvoiceJoinDONoItemNo = strSalesInvoiceJoinDONoItemNo & "'" & Common.ReplaceSQLChar(dsResult.Tables("SalesInvoiceJoinDOItem").Rows(i)("sales_invoice_no_item_no").ToString()) & "'"
                    Next
                    ' No linked delivery items here gives False, as in the InvoiceItem path.
                    If strSalesInvoiceJoinDONoItemNo.Trim() = String.Empty Then
                        Return False
                    End If
                    dsResult = Nothing
                    ' On this path the remaining quantity comes from inventory_active_qty of the
                    ' delivery order items, filtered again by Common.COMPANY_ID.
                    .CommandText = "select SUM(inventory_active_qty) from DOItemJoinInventoryItem where sales_invoice_no_item_no IN (" & strSalesInvoiceJoinDONoItemNo & ") and company_id=" & Common.COMPANY_ID & ""
                    If Common.GetDouble(.ExecuteScalar) = 0 Then
                        dbconn.CloseDB()
                        daResult.Dispose()
                        If Not dsResult Is Nothing Then
                            dsResult.Dispose()
                        End If
                        Return True
                    Else
                        dbconn.CloseDB()
                        daResult.Dispose()
                        If Not dsResult Is Nothing Then
                            dsResult.Dispose()
                        End If
                        Return False
                    End If
                End If
            End With
        Catch ex As SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns table "POInvoice" with every SalesInvoice column plus company name, description and
    ''' print settings from CompanyProfile, limited to revisions whose status is exactly 'Completed'
    ''' for the given company.
    ''' </summary>
    Public Shared Function Lookup_Invoice_List(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim oDataAdapter As SqlDataAdapter = Nothing
        Dim oDataSet As DataSet = Nothing
        Dim sbSQL As StringBuilder = Nothing

        Try
            oDataAdapter = New SqlDataAdapter
            oDataSet = New DataSet
            sbSQL = New StringBuilder

            sbSQL.Append("select a.*, c.company_name, c.description, c.display_term_and_condition, c.display_footer")
            sbSQL.Append(", c.permission_to_print from SalesInvoice a inner join SalesInvoiceRevision b")
            sbSQL.Append(" on a.sales_invoice_no_revision = b.sales_invoice_no_revision inner join CompanyProfile c on a.company_id = c.company_id")
            ' The revision join is used only for this status filter; it adds no columns to the
            ' result.
            sbSQL.Append(" where b.sales_invoice_status='Completed' and a.company_id = " & company_id & " ")

            dbset.OpenDB()
            oDataAdapter.SelectCommand = New SqlClient.SqlCommand
            oDataAdapter.SelectCommand.Connection = dbset.DBConnection
            oDataAdapter.SelectCommand.CommandText = sbSQL.ToString
            oDataAdapter.Fill(oDataSet, "POInvoice")
            oDataAdapter.Dispose()
            dbset.CloseDB()
            sbSQL = Nothing
        Catch ex As Exception
            oDataAdapter.Dispose()
            dbset.CloseDB()
            sbSQL = Nothing
        End Try

        Return oDataSet
    End Function
End Class

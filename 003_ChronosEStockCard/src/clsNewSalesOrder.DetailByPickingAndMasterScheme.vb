' Runs read-only sales order queries and defines an in-memory layout for sales order headers. One
' instance method filters picking headers by optional criteria and joins them to orders, invoice
' items, customers, users and sales persons. A shared lookup lists unfinished order ids, and a
' shared sub builds an empty master-table schema. Each query method opens a DBsetting connection,
' fills a named DataSet table through a SqlDataAdapter, and closes the connection on both the
' success path and the error path.
Option Explicit On
Imports System.Collections.Generic
Imports System.Data.SqlClient

Partial Public Class clsNewSalesOrder

    ''' <summary>
    ''' Connection holder used only by GetSalesOrderDetailByPicking. It must be assigned before that
    ''' method runs, because OpenDB is called on it directly.
    ''' </summary>
    Private m_cdb As DBsetting
#Region "2013-07-03 - So Picking Detail"

    ''' <summary>
    ''' Returns a DataSet holding a PickingDetail table for one company. Each non-blank criterion
    ''' adds one AND condition. Text values go through EscapeSQL and are written into the SQL, while
    ''' status values are bound as parameters. Any exception is caught, the connection is closed,
    ''' and whatever ds holds at that point is returned, so the caller gets no error.
    ''' </summary>
    Public Function GetSalesOrderDetailByPicking _
      (ByVal company_id As Integer, _
      ByVal SearchSalesOrderCriteria As SearchSalesOrderCriteria _
        ) As DataSet
        Dim sqlDA As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sbSQL As System.Text.StringBuilder = Nothing
        Try
            sqlDA = New SqlDataAdapter
            ds = New DataSet
            sbSQL = New System.Text.StringBuilder

            Dim SearchClause As String = String.Empty
            ' Collects the status parameters that are attached to the command later. Their names
            ' must match the placeholders joined into the IN list.
            Dim statusParams As New List(Of SqlParameter)
            If SearchSalesOrderCriteria.strPickingNo.Trim <> String.Empty Then
                SearchClause &= " AND h.PickingNo = '" + EscapeSQL(SearchSalesOrderCriteria.strPickingNo) + "' "
            End If
            If SearchSalesOrderCriteria.strCustomer.Trim <> String.Empty Then
                SearchClause &= " AND c.Code = '" + EscapeSQL(SearchSalesOrderCriteria.strCustomer) + "' "
            End If
            If SearchSalesOrderCriteria.strSoNo.Trim <> String.Empty Then
                SearchClause &= " AND s.SONo = '" + EscapeSQL(SearchSalesOrderCriteria.strSoNo) + "' "
            End If
            If SearchSalesOrderCriteria.strStatus.Trim <> String.Empty Then
                Dim statusNames As New List(Of String)
                ' Each comma-separated piece becomes its own parameter. For example, "1, '2',,9"
                ' yields @Status0, @Status1 and @Status2 with values 1, 2 and 9, giving "h.Status
                ' in (@Status0,@Status1,@Status2)".
                For Each statusItem As String In SearchSalesOrderCriteria.strStatus.Split(","c)
                    ' Spaces are trimmed first and then single quotes, so "'1'" and "1" bind the
                    ' same value. Pieces left empty are skipped and take no parameter name.
                    Dim statusValue As String = statusItem.Trim().Trim("'"c)
                    If statusValue <> String.Empty Then
                        ' The name comes from the current count, so names stay unique and follow
                        ' input order.
                        Dim paramName As String = "@Status" & statusParams.Count.ToString
                        statusParams.Add(New SqlParameter(paramName, statusValue))
                        statusNames.Add(paramName)
                    End If
                Next
                SearchClause &= " AND h.Status in (" + String.Join(",", statusNames.ToArray) + ") "
            End If
            ' Wildcards on both sides match the text anywhere in the customer name. The creator,
            ' modifier and sales person filters below work the same way.
            If SearchSalesOrderCriteria.CustomerName.Trim <> String.Empty Then
                SearchClause &= " AND c.Name like '%" + EscapeSQL(SearchSalesOrderCriteria.CustomerName) + "%' "
            End If
            If SearchSalesOrderCriteria.CreatorUser.Trim <> String.Empty Then
                SearchClause &= " AND u.DisplayName like '%" + EscapeSQL(SearchSalesOrderCriteria.CreatorUser) + "%' "
            End If
            If SearchSalesOrderCriteria.ModUser.Trim <> String.Empty Then
                SearchClause &= " AND u2.DisplayName like '%" + EscapeSQL(SearchSalesOrderCriteria.ModUser) + "%' "
            End If
            If SearchSalesOrderCriteria.SalesPerson.Trim <> String.Empty Then
                SearchClause &= " AND sp.Name like '%" + EscapeSQL(SearchSalesOrderCriteria.SalesPerson) + "%' "
            End If
            ' The date filter applies only when both bounds are dates. A bound equal to 1970-01-01
            ' counts as unset and drops the whole range.
            If IsDate(SearchSalesOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesOrderCriteria.TxnDateTo) AndAlso Not SearchSalesOrderCriteria.TxnDateFrom = CDate("1970-01-01") AndAlso Not SearchSalesOrderCriteria.TxnDateTo = CDate("1970-01-01") Then
                ' Adding 23:59:59.999 to the upper bound keeps rows from the entire last day, not
                ' just its midnight.
                SearchClause &= " AND s.TxnDate between '" + Format(SearchSalesOrderCriteria.TxnDateFrom, gb_DateFormat) + "' and '" + Format(SearchSalesOrderCriteria.TxnDateTo, gb_DateFormat) + " 23:59:59.999' "
            End If

            sbSQL.Append(" SELECT h.SalesOrderID,h.PickingNo,h.TxnDate,c.Code as CustomerCode,c.Name as CustomerName, sp.Name as SalesPerson, sp.Code as SalesPersonCode, ")
            sbSQL.Append(" s.sono, si.qty as aSalesOrderQty, fis.qty as aFinSalesQty, si.amount as aSI_Amount, fis.amount as aFIS_Amount,si.totalamount as aSI_TotalAmount,fis.totalamount as aFIS_TotalAmount, ")
            ' Maps status codes to labels. A null status is read as 0, and any code other than 1,
            ' 2 or 9 gives a null aStatus.
            sbSQL.Append(" h.BillingNo , h.BillingDate, h.DueDate, bcp.SC as BCP, s.Remark  ,case when isnull(h.Status,0) = 1 then 'Created' when isnull(h.Status,0) = 2 then 'Invoiced' when isnull(h.Status,0) = 9 then 'Cancel' end as aStatus ")
            ' The picking header drives the query. Left joins keep a header even when no invoice
            ' item, order, customer or other match exists, and the missing columns come back null.
            sbSQL.Append(" FROM custommade_SalesOrderPickingHeader as h left join sdsalesinvoiceitem as si on h.salesorderid = si.SalesOrderID  left join sdsalesorder as s on s.id = h.salesorderid left join arcustomer as c on c.id = s.customerid ")
            sbSQL.Append(" left join fisales as fis on c.id = fis.customerid and s.id = fis.sono  left join cusrealbcp as bcp on bcp.salesorderid = h.salesorderid   left join sysuser as u on u.id = h.createuserid  left join sysuser as u2 on u2.id = h.modifyuserid   left join custommade_SalesPerson as sp on h.SalesPersonID = sp.ID ")
            ' company_id is an Integer, so concatenating it adds only digits to the SQL.
            sbSQL.Append(" where h.companyid=" & company_id & "")

            If SearchClause.Trim <> String.Empty Then
                sbSQL.Append(SearchClause)
            End If
            ' Grouping on every selected column (plus c.balance) merges rows that the joins
            ' produce with identical values into one output row.
            sbSQL.Append(" Group By h.SalesOrderID,h.PickingNo,h.TxnDate,c.Code ,c.name ,s.sono,bcp.SC  , c.balance ,h.BillingNo , h.BillingDate, h.DueDate,h.Status  , si.qty  , fis.qty  , si.amount  , fis.amount ,si.totalamount ,fis.totalamount, s.Remark, sp.Name,sp.Code ")

            m_cdb.OpenDB()
            sqlDA.SelectCommand = New SqlCommand
            sqlDA.SelectCommand.Connection = m_cdb.DBConnection
            sqlDA.SelectCommand.CommandTimeout = gb_sqlcmdtimeout
            sqlDA.SelectCommand.CommandText = sbSQL.ToString
            ' With no status filter the array is empty and no parameters are added.
            sqlDA.SelectCommand.Parameters.AddRange(statusParams.ToArray)

            sqlDA.Fill(ds, "PickingDetail")
            ' The adapter is disposed and the connection closed before returning, so the caller
            ' only reads the filled DataSet.
            sqlDA.Dispose()
            m_cdb.CloseDB()

            sbSQL = Nothing
        Catch ex As Exception
            ' The error path repeats the cleanup and returns ds as it stood when the exception
            ' occurred.
            sqlDA.Dispose()
            m_cdb.CloseDB()
            sbSQL = Nothing
        End Try
        Return ds
    End Function

#End Region
    ''' <summary>
    ''' Lists the ids of one company's sales orders that are not finished, in table SONO, ordered by
    ''' id. It is shared, so the caller passes its own DBsetting, which this method opens and
    ''' closes.
    ''' </summary>
    Public Shared Function Lookup_SONO(ByRef dbset As DBsetting, _
                                       ByVal company_id As Integer, _
                                       Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim sqlDA As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sbSQL As System.Text.StringBuilder = Nothing

        Try
            Dim strTopResult As String = String.Empty

            ' -1 means no limit. Any other value, for example 50, turns the select into "Select
            ' TOP 50 ...".
            If intRowLimit <> -1 Then
                strTopResult = " TOP " & intRowLimit.ToString
            End If

            sqlDA = New SqlDataAdapter
            ds = New DataSet
            sbSQL = New System.Text.StringBuilder

            ' SOID and SONO both carry so.Id, and DocNo carries the document number text.
            sbSQL.Append(" Select " & strTopResult & " so.Id as SOID, id as SONO, SONO as DocNo ")
            sbSQL.Append(" from SDSalesOrder as so ")
            ' A null C_FINISHED counts as 0, so orders with no flag set are listed.
            sbSQL.Append(" where (isnull(C_FINISHED, 0) <>1) ")
            sbSQL.Append(" and so.CompanyId = " & company_id & " Order by so.Id ")

            dbset.OpenDB()
            sqlDA.SelectCommand = New SqlCommand
            sqlDA.SelectCommand.Connection = dbset.DBConnection
            sqlDA.SelectCommand.CommandText = sbSQL.ToString

            sqlDA.Fill(ds, "SONO")
            sqlDA.Dispose()
            dbset.CloseDB()

            sbSQL = Nothing
        Catch ex As Exception
            sqlDA.Dispose()
            dbset.CloseDB()
            sbSQL = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Replaces the caller's DataSet through ByRef with a new one holding an empty SalesOrderMaster
    ''' table. Columns whose DataType is never set keep the DataColumn default of String.
    ''' </summary>
    Public Shared Sub FillSalesOrderMasterScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("SalesOrderMaster")
        ds.Tables("SalesOrderMaster").Columns.Add("ID")
        ds.Tables("SalesOrderMaster").Columns.Add("TempDocNo")
        ' Setting DataType after Columns.Add works here because the table has no rows yet.
        ds.Tables("SalesOrderMaster").Columns("ID").DataType = GetType(System.Int32)

        ds.Tables("SalesOrderMaster").Columns.Add("SONo")
        ds.Tables("SalesOrderMaster").Columns.Add("TxnDate")
        ds.Tables("SalesOrderMaster").Columns.Add("SupplierID")
        ds.Tables("SalesOrderMaster").Columns("TxnDate").DataType = GetType(System.DateTime)
        ds.Tables("SalesOrderMaster").Columns.Add("SupplierCode")
        ds.Tables("SalesOrderMaster").Columns.Add("SupplierName")
        ds.Tables("SalesOrderMaster").Columns.Add("TxnYear")
        ds.Tables("SalesOrderMaster").Columns.Add("TxnPeriod")
        ds.Tables("SalesOrderMaster").Columns.Add("COA_ID")
        ds.Tables("SalesOrderMaster").Columns.Add("COA_Code")
        ds.Tables("SalesOrderMaster").Columns.Add("Remark")
        ds.Tables("SalesOrderMaster").Columns.Add("Cancel")
        ds.Tables("SalesOrderMaster").Columns.Add("CreatorUserID")
        ds.Tables("SalesOrderMaster").Columns.Add("Creator")
        ds.Tables("SalesOrderMaster").Columns.Add("CreateDate")
        ' Cancel is Boolean and defaults to False, so rows added without a value start as not
        ' cancelled.
        ds.Tables("SalesOrderMaster").Columns("Cancel").DataType = GetType(System.Boolean)
        ds.Tables("SalesOrderMaster").Columns("Cancel").DefaultValue = False
        ds.Tables("SalesOrderMaster").Columns.Add("ModifyUserID")
        ds.Tables("SalesOrderMaster").Columns("CreateDate").DataType = GetType(System.DateTime)
        ds.Tables("SalesOrderMaster").Columns.Add("ConvertedSIID")
        ds.Tables("SalesOrderMaster").Columns("ConvertedSIID").DataType = GetType(System.Int32)
        ds.Tables("SalesOrderMaster").Columns.Add("ConvertedWOID")
        ds.Tables("SalesOrderMaster").Columns("ConvertedWOID").DataType = GetType(System.Int32)
        ds.Tables("SalesOrderMaster").Columns.Add("ConvertedSINo")
        ds.Tables("SalesOrderMaster").Columns.Add("LocalGrandTotal")
        ds.Tables("SalesOrderMaster").Columns("LocalGrandTotal").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("LocalSubTotal")
        ds.Tables("SalesOrderMaster").Columns("LocalSubTotal").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("LocalTotalTaxAmount")
        ds.Tables("SalesOrderMaster").Columns("LocalTotalTaxAmount").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("LocalTotalDiscAmount")
        ds.Tables("SalesOrderMaster").Columns("LocalTotalDiscAmount").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("Custom1")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom2")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom3")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom4")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom5")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom6")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom7")
        ds.Tables("SalesOrderMaster").Columns.Add("Custom8")
        ds.Tables("SalesOrderMaster").Columns.Add("CustomDate1")
        ds.Tables("SalesOrderMaster").Columns("CustomDate1").DataType = GetType(System.DateTime)
        ds.Tables("SalesOrderMaster").Columns.Add("CustomDate2")
        ds.Tables("SalesOrderMaster").Columns("CustomDate2").DataType = GetType(System.DateTime)
        ds.Tables("SalesOrderMaster").Columns.Add("FC_GrandTotal")
        ds.Tables("SalesOrderMaster").Columns("FC_GrandTotal").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("FC_SubTotal")
        ds.Tables("SalesOrderMaster").Columns("FC_SubTotal").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("FC_TotalTaxAmount")
        ds.Tables("SalesOrderMaster").Columns("FC_TotalTaxAmount").DataType = GetType(System.Double)
        ds.Tables("SalesOrderMaster").Columns.Add("FC_TotalDiscAmount")
        ds.Tables("SalesOrderMaster").Columns("FC_TotalDiscAmount").DataType = GetType(System.Double)
        ' ExchangeRate gets no DataType, so it stays a String column, unlike the Double total
        ' columns above.
        ds.Tables("SalesOrderMaster").Columns.Add("ExchangeRate")
    End Sub
End Class

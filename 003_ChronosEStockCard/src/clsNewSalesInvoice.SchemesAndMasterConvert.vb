' Builds empty in-memory table layouts for sales invoice master and detail data, and reads
' invoice-related rows from SQL Server into DataSets. The two shared Fill…Scheme subs need no
' instance; each replaces the caller's DataSet variable with a new one holding a single typed
' table. The two query functions use the instance DB field: each opens it, runs one parameterized
' Fill through a SqlDataAdapter, then disposes the adapter and closes DB on both success and
' failure. DB must refer to a usable setting object before either query runs, because both call
' its OpenDB, DBConnection and CloseDB.
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesInvoice

    ''' <summary>
    ''' Connection holder shared by both query functions, which open it just before a single Fill
    ''' and close it right after.
    ''' </summary>
    Dim DB As DBSetting

    ''' <summary>
    ''' Creates one table named by tbl_Sales_Invoice_Master. Columns added without a type default to
    ''' String, and the DataSet's column order follows the Add order. Because ds is ByRef, the
    ''' caller's variable ends up pointing at the new DataSet.
    ''' </summary>
    Public Shared Sub FillSalesInvoiceMasterScheme(ByRef ds As DataSet)
        ' Assigning a new DataSet leaves any object passed in untouched, so other references to it
        ' still see its old tables.
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_intCompanyID)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strInvoiceNo)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_intRevTxnNo)
        ' The type is changed while the table has no rows; a DataColumn's DataType cannot be
        ' changed once it holds data, so these type lines must stay before any row is added.
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_intRevTxnNo).DataType = GetType(System.Int32)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strInvTxnNo)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_intTxnNo)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_intTxnNo).DataType = GetType(System.Int32)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strAcnt)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dtmDate)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dtmDate).DataType = GetType(System.DateTime)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strDesp)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_IsFromSO)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_IsFromSO).DataType = GetType(System.Boolean)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strSONO)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strDONO)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strNote)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strCurrency)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strAttach)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strDORef)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_IsPosted)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_IsPosted).DataType = GetType(System.Boolean)
        ' New rows made from this table start with False here instead of DBNull.
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_IsPosted).DefaultValue = False
        ' This overload of Add sets the type when the column is created, doing in one call what
        ' the earlier Add-then-DataType pairs do in two.
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_active_ind, GetType(System.DateTime))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblCurRate, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblSubTotal, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblTaxAmt, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblFgnTaxAmt, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strTaxCode)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_strTType)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_NSIREF)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dtmFrom)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dtmFrom).DataType = GetType(System.DateTime)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dtmTo)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dtmTo).DataType = GetType(System.DateTime)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblDONO)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dblDONO).DataType = GetType(System.Double)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblAmount)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dblAmount).DataType = GetType(System.Double)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblSST)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dblSST).DataType = GetType(System.Double)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_dblTotalAmt)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns(clsNewTransaction.Scheme_Column.col_dblTotalAmt).DataType = GetType(System.Double)
        ' Added with no type, so this last column holds String values.
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Master).Columns.Add(clsNewTransaction.Scheme_Column.col_STRREV)
    End Sub

    ''' <summary>
    ''' Same pattern as the master layout, but for the detail table. intTxnNo is typed Int32 and is
    ''' the first column. A caller's existing DataSet is replaced, not extended.
    ''' </summary>
    Public Shared Sub FillSalesInvoiceDetailScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_intTxnNo, GetType(System.Int32))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strProdCode)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strDesp)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strSKU)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strUOM)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblQty, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strLocation)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblUnitPrice)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns(clsNewTransaction.Scheme_Column.col_dblUnitPrice).DataType = GetType(System.Double)
        ' No type is given, so this flag column holds String values, unlike the Boolean flags in
        ' the master layout.
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_IsFOC)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblDisPer)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns(clsNewTransaction.Scheme_Column.col_dblDisPer).DataType = GetType(System.Double)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblDisAmt)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns(clsNewTransaction.Scheme_Column.col_dblDisAmt).DataType = GetType(System.Double)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strNote)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblSubTotal, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblTaxAmt, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dtmExpiry, GetType(System.DateTime))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblCost, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_strRemark)
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblSalesTaxAmt, GetType(System.Double))
        ds.Tables(clsNewTransaction.Scheme_TableName.tbl_Sales_Invoice_Detail).Columns.Add(clsNewTransaction.Scheme_Column.col_dblServiceTaxAmt, GetType(System.Double))
    End Sub

    ''' <summary>
    ''' Returns the strAttach values of invoice master rows whose intRevTxnNo matches the criteria,
    ''' in a table named AttachInfo. If nothing matches, the table is empty. If anything throws, the
    ''' error is swallowed and the DataSet is still returned, possibly with no table, so callers
    ''' cannot tell a failure from a miss.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim myAdapter As SqlDataAdapter = Nothing
        Dim myDataSet As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing

        Try
            myAdapter = New SqlDataAdapter
            myDataSet = New DataSet
            strSQL = New StringBuilder

            strSQL.Append("SELECT strAttach " & _
                          "FROM tblSales_Invoice_Master ")

            ' The revision number is passed as a parameter, not concatenated, so its value never
            ' alters the SQL text.
            strSQL.Append("WHERE intRevTxnNo = @intRevTxnNo ")

            ' The connection is opened explicitly. SqlDataAdapter.Fill leaves an already-open
            ' connection open, so the CloseDB calls below are what release it.
            DB.OpenDB()

            myAdapter.SelectCommand = New SqlCommand
            myAdapter.SelectCommand.Connection = DB.DBConnection
            myAdapter.SelectCommand.CommandText = strSQL.ToString
            myAdapter.SelectCommand.Parameters.AddWithValue("@intRevTxnNo", TxnCriteria.intRevTxnNo)
            ' Fill creates the AttachInfo table from the result set, with one String column for
            ' strAttach.
            myAdapter.Fill(myDataSet, "AttachInfo")

            myAdapter.Dispose()
            DB.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            ' Cleanup mirrors the success path, but the exception is not rethrown.
            myAdapter.Dispose()
            DB.CloseDB()

            strSQL = Nothing

        End Try

        ' Reached on success and on failure alike.
        Return myDataSet

    End Function

    ''' <summary>
    ''' For SalesInvoice criteria, returns invoice master rows matching the invoice number, and the
    ''' SO number when one is given. These are combined by UNION with delivery order master rows for
    ''' intRevTxnNo, which are tagged with RefFrom 'Delivery Order', the fromDO source and the
    ''' NotPosted value. The combined rows go into a table named DeliveryMaster.
    ''' </summary>
    Public Function GetTransactionMasterToDeliveryOrder(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim myAdapter As SqlDataAdapter = Nothing
        Dim myDataSet As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing
        Dim strWhere As String

        Try
            myAdapter = New SqlDataAdapter
            myDataSet = New DataSet
            strSQL = New StringBuilder

            strWhere = String.Empty

            ' Only SalesInvoice builds a query. For any other strType, strSQL stays empty, so Fill
            ' throws on the empty CommandText. The catch then sees length 0, does not rethrow, and
            ' an empty DataSet is returned.
            Select Case TxnCriteria.strType
                Case clsNewTransaction.TransactionType.SalesInvoice
                    ' A Nothing or all-space SO number drops the SO filter. LIKE is used, so % or
                    ' _ in either value acts as a wildcard, and a value without wildcards matches
                    ' only equal text.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                        strSQL.Append("SELECT * FROM tblSales_Invoice_Master WHERE strInvoiceNo like @strInvoiceNo ")
                    Else
                        strSQL.Append("SELECT * FROM tblSales_Invoice_Master WHERE strSONO like @strSONO AND strInvoiceNo like @strInvoiceNo ")

                    End If
                    ' UNION pairs columns by position, not by name, with SELECT * from
                    ' tblSales_Invoice_Master. The result takes its column names from that first
                    ' SELECT, so these delivery values appear under invoice column names. Adding,
                    ' removing or reordering invoice master columns shifts or breaks the match.
                    ' UNION also drops duplicate rows.
                    strSQL.Append("UNION SELECT intTxnNo,strSONO,strDONO,strAcnt,strDesp,tblSales_Delivery_Master.strInvLoc,intAgentID,tblSales_Delivery_Master.strCurrency, ")
                    strSQL.Append("fgnTotalline,strTotalAmt, ")
                    ' The fromDO value is spliced into the SQL text as a literal. CAST to NVARCHAR
                    ' without a length yields at most 30 characters.
                    strSQL.Append("strDeliverTo,strAttention,strTel,strPreparedBy,strNote,strFax,dblCurRate,dtmFrom,dtmTo,strCollectFrom,tblSales_Delivery_Master.strRepName,strTelNo,strAttnName,strRefNo, 'Delivery Order' as 'RefFrom', CAST ( '" & clsNewTransaction.Process_Source.fromDO & "' AS NVARCHAR ) AS RefSource,fgnSubTotal, strAttach, ")
                    ' NotPosted is likewise spliced in as a quoted literal. The repeated fgnTaxAmt
                    ' and fgnDiscount fill further positions in the column count the UNION
                    ' requires.
                    strSQL.Append("fgnTaxAmt, strTaxCode, fgnDiscount,'" & clsNewTransaction.IsPosted_Value.NotPosted & "' as IsPosted,dblOriSTotal,fgnTaxAmt,fgnDiscount  ")
                    strSQL.Append("FROM tblSales_Delivery_Master ")
                    ' This filter applies only to the delivery order half of the UNION; the
                    ' invoice half is filtered by the LIKE conditions above.
                    strSQL.Append("WHERE intRevTxnNo = @intRevTxnNo")

            End Select

            DB.OpenDB()

            myAdapter.SelectCommand = New SqlCommand
            myAdapter.SelectCommand.Connection = DB.DBConnection
            myAdapter.SelectCommand.CommandText = strSQL.ToString
            ' All three parameters are always added, whichever branch ran. SqlCommand ignores
            ' parameters the text does not use. Nothing is replaced by an empty string, because a
            ' parameter whose value is Nothing is not sent at all; an empty value then matches
            ' only empty strings under LIKE.
            myAdapter.SelectCommand.Parameters.AddWithValue("@strInvoiceNo", If(TxnCriteria.strInvoiceNo, String.Empty))
            myAdapter.SelectCommand.Parameters.AddWithValue("@strSONO", If(TxnCriteria.strSONO, String.Empty))
            myAdapter.SelectCommand.Parameters.AddWithValue("@intRevTxnNo", TxnCriteria.intRevTxnNo)
            ' Fill names the result table DeliveryMaster.
            myAdapter.Fill(myDataSet, "DeliveryMaster")

            myAdapter.Dispose()
            DB.CloseDB()

            strSQL = Nothing

        Catch ex As Exception
            myAdapter.Dispose()
            DB.CloseDB()

            ' Rethrows only when a query had been built, so SQL or connection errors reach the
            ' caller. The empty-query case from an unhandled strType is swallowed.
            If strSQL.Length > 0 Then Throw

            strSQL = Nothing

        End Try

        ' Returns the DataSet; after a swallowed error it has no DeliveryMaster table.
        Return myDataSet

    End Function

End Class

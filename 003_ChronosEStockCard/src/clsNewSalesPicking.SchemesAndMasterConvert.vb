' Defines the empty DataSet layouts that callers fill for a sales picking's master and detail
' rows, and loads picking data from the database for reloading attachments and converting pickings
' to invoices. The two shared scheme builders each replace the caller's DataSet with a new one
' holding a single table, with typed columns only where a DataType is given. The two instance
' query methods both go through the DBConnection field: they open it just before filling, fill a
' table named Txn_Table, then dispose the adapter and close it. When the criteria carry a sales
' order number, the conversion query instead defers to clsNewSalesOrder at that order's latest
' revision. Exceptions in either query are caught and not rethrown, so callers receive whatever
' Result held at that point.
Imports System.Data.SqlClient
Imports System.Text
Imports eCPMSCriteria


Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Connection helper shared by both query methods, which call OpenDB and CloseDB on it and run
    ''' their commands on its DBConnection property; it is also handed to clsNewSalesOrder when the
    ''' conversion defers to the sales order.
    ''' </summary>
    Dim DBConnection As DBsetting

#Region "Scheme"

    ''' <summary>
    ''' Because ds is ByRef, the caller's variable ends up pointing at a brand new DataSet, and
    ''' anything it referenced before is not touched or reused. Columns added without a DataType
    ''' default to String, so only the columns given an explicit type below hold Int32, DateTime,
    ''' Boolean or Double values.
    ''' </summary>
    Public Shared Sub FillSalesPickingMasterScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ds.Tables.Add(clsNewSalesPickingConstant.Terms.Txn_Table)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.RevNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.PicKingtNo)

        ' DataType is set right after Add while the table still has no rows; ADO.NET refuses to
        ' change a column's type once the table holds data, so these assignments must stay ahead
        ' of any row being added.
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.PicKingtNo).DataType = GetType(Int32)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.SONO)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.SONO).DataType = GetType(Int32)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Term)

        ' The column name comes from the invoice constants rather than the picking constants, so
        ' renaming SORevNo there renames this column too.
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesInvoiceConstant.Terms.SORevNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ReceivedDate)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.ReceivedDate).DataType = GetType(DateTime)

        'IsAllignPD
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.IsAllignPD)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.IsAllignPD).DataType = GetType(System.Boolean)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.SalesPerson)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.AccountCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.AccountType)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.AccountName)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Address)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Phone)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Fax)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Email)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ReferenceNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.WarehouseCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DispatchMode)

        'Deposit Payment
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.IsDepositSetup)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.IsDepositSetup).DataType = GetType(System.Boolean)

        ' With a default of False, rows added without a value for this flag read False instead of
        ' DBNull.
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.IsDepositSetup).DefaultValue = False

        ' Like SORevNo, this name is taken from the invoice constants.
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesInvoiceConstant.Terms.DepositTermsCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DOProjectNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DOProjectName)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DODeptNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DODept)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TrackingNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ContactPerson)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DeliveryTo)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DeliveryDate)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.DeliveryDate).DataType = GetType(DateTime)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.PickingDate)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.PickingDate).DataType = GetType(DateTime)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Total)

        ' Total, TotalForeign, TaxAmt and TaxAmtForeign are Double, so arithmetic on them needs no
        ' conversion.
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.Total).DataType = GetType(Double)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TotalForeign)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.TotalForeign).DataType = GetType(Double)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TaxAmt)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.TaxAmt).DataType = GetType(Double)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TaxAmtForeign)

        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns(clsNewSalesPickingConstant.Terms.TaxAmtForeign).DataType = GetType(Double)

        ' GrandTotal gets no DataType, so it is a String column and readers must convert it before
        ' doing arithmetic.
        ds.Tables(clsNewSalesPickingConstant.Terms.Txn_Table).Columns.Add(clsNewSalesPickingConstant.Terms.GrandTotal)


    End Sub

    ''' <summary>
    ''' Builds the line-item layout in one table named TxnDetail_Table, again replacing the caller's
    ''' DataSet through ByRef. Typed columns here mostly use the Columns.Add(name, type) overload,
    ''' and every column added by name alone is a String.
    ''' </summary>
    Public Shared Sub FillSalesPickingDetailScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ds.Tables.Add(clsNewSalesPickingConstant.Terms.TxnDetail_Table)

        ' SeqNo is Int32, so sorting by it is numeric: 2 comes before 10, not after it as it would
        ' in a text sort.
        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.SeqNo, GetType(Int32))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Code)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Description)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.LocationCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.RefNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.OrderedQuantity)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.BackorderQuantity)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.UOM)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Quantity)

        ' Of the quantity columns, only Quantity is Double. OrderedQuantity, BackorderQuantity,
        ' QuantityBF and ShippedQuantity stay String.
        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns(clsNewSalesPickingConstant.Terms.Quantity).DataType = GetType(Double)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.QuantityBF)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ShippedQuantity)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TaxCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TaxType)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.TaxRate)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.CurrencyCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DeliveryDate, GetType(DateTime))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.PickingDate, GetType(DateTime))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.BackOrder, GetType(System.Boolean))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ServiceCharge, GetType(System.Boolean))

        ' ExchangeRate, NetAmount and NetAmountForeign are String columns, while UnitPrice and
        ' Amount further down are Double.
        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ExchangeRate)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.NetAmount)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.UnitPrice, GetType(Double))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.NetAmountForeign)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.SONO)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.SOTxnID)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DOSONo)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ReferenceNo)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.WarehouseCode)

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ReceivedDate, GetType(DateTime))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.ExpiryDate, GetType(DateTime))

        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.Amount, GetType(Double))

        ' DOTxnID is the only Int32 column besides SeqNo.
        ds.Tables(clsNewSalesPickingConstant.Terms.TxnDetail_Table).Columns.Add(clsNewSalesPickingConstant.Terms.DOTxnID, GetType(Int32))

    End Sub

#End Region

#Region "Function"

    'for reload purpose
    Public Function GetTransactionAttachment(ByVal TxnCriteria As clsNewSalesPicking.GetTxnCriteria) As DataSet
        ' Returns the stored file rows (revision, file name, file content, creation date) from
        ' tblTxnFiles whose TxnNo equals the criteria's intRevTxnNo.
        Dim da As SqlDataAdapter = Nothing
        Dim Result As DataSet = Nothing
        Dim sql As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            Result = New DataSet
            sql = New StringBuilder

            'query for pass transaction
            sql.Append("SELECT tx.RevisionNo,tx.AttachedFileName,tx.FileContent,tx.CreationDate from tblTxnFiles tx ")
            ' The criteria value is written straight into the SQL text rather than bound as a
            ' parameter, so its string form must read as a valid value for TxnNo.
            sql.Append("Where TxnNo = " & TxnCriteria.intRevTxnNo & " ")

            ' The connection is opened only after the SQL is built, which keeps it open just for
            ' the fill.
            DBConnection.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = DBConnection.DBConnection
            da.SelectCommand.CommandText = sql.ToString

            ' The rows land in a table named Txn_Table even though they come from tblTxnFiles, so
            ' callers must read them under that name.
            da.Fill(Result, clsNewSalesPickingConstant.Terms.Txn_Table)

            da.Dispose()

            DBConnection.CloseDB()

            sql = Nothing

        Catch ex As Exception

            ' Cleanup mirrors the success path. The exception is not rethrown, so a failed query
            ' returns the empty or partly filled DataSet created above.
            da.Dispose()

            DBConnection.CloseDB()

            sql = Nothing

        End Try

        'get result
        GetTransactionAttachment = Result

    End Function

    ''' <summary>
    ''' Produces master data for converting a picking to an invoice, and acts only when strType
    ''' equals SalesPicking_Code. For any other type, Result stays the empty DataSet created below.
    ''' With no SO number it queries the delivery-order tables directly. With an SO number it
    ''' returns a copy of the sales order's own conversion data.
    ''' </summary>
    Public Function GetTransactionMasterConvertToInvoice(ByVal TxnCriteria As clsNewSalesPicking.GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim Result As DataSet = Nothing
        Dim sql As StringBuilder = Nothing

        Try

            da = New SqlDataAdapter
            Result = New DataSet
            sql = New StringBuilder

            Dim tmpStr As String = String.Empty

            Select Case TxnCriteria.strType

                Case clsNewSalesPickingConstant.TCodes.SalesPicking_Code 'for create Sales Picking

                    ' The direct picking query runs only when strSONO is Nothing or blank after
                    ' trimming.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then

                        ' In this branch strSONOValue stays empty, and that empty string is what
                        ' gets bound to @SONO below.
                        Dim strSONOValue As String = String.Empty

                        'query for pass transaction
                        sql.Append("select distinct a.* from tblDOTxnMaster a inner join (select DOTxnNo from tblSOTxn Where TxnNo = @PickingNo) as b on a.TxnNo=b.DOTxnNo ")
                        ' Only the columns of tblDOTxnMaster (a) are selected. The subquery keeps
                        ' the DO masters whose TxnNo appears as DOTxnNo on tblSOTxn rows for
                        ' @PickingNo. The left joins add no columns but can repeat an a row once
                        ' per matching c, d, e, f, g or h row, and DISTINCT collapses those
                        ' repeats back to one.
                        sql.Append("left join tblDOTxnAging c on a.TxnNo=c.TxnNo ")
                        sql.Append("left join tblDOTxnAlc d on a.TxnNo=d.TxnNo ")

                        'query for pass transaction alc
                        If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim = String.Empty Then
                            ' This text follows the ON clause of the left join to tblDOTxnAlc, so
                            ' it limits which d rows join rather than filtering the returned a
                            ' rows.
                            sql.Append("and d.DOSONo is not null ")
                        Else
                            sql.Append("and d.DOSONo is not null ")
                            strSONOValue = sm.RemoveUnSuitableChar(TxnCriteria.strSONO)
                            sql.Append("and d.SONO = @SONO ")
                        End If
                        'query for pass transaction alc

                        sql.Append("left join tblSOTxn e on a.TxnNo=e.DOTxnNo ")
                        sql.Append("left join tblSOTxnMaster f on e.SOTxnNo=f.TxnNo ")
                        sql.Append("left join tblDOTxnDetail g on a.TxnNo=g.TxnNo ")
                        sql.Append("left join tblSOTxnDetail h on g.SOTxnNo=h.SOTxnNo ")
                        ' Only DO masters that are not voided, not posted, and at the requested
                        ' revision number are returned.
                        sql.Append("where a.VoidStatus = 0 ")
                        sql.Append("and a.Posted = 0 ")
                        sql.Append("and a.RevisionNo = " & TxnCriteria.intRevTxnNo & " ")

                        DBConnection.OpenDB()

                        da.SelectCommand = New SqlCommand
                        da.SelectCommand.Connection = DBConnection.DBConnection
                        da.SelectCommand.CommandText = sql.ToString
                        ' AddWithValue infers the SQL type from the .NET value. strPickingNo must
                        ' not be Nothing, because SqlClient treats a parameter whose value is
                        ' Nothing as not supplied.
                        da.SelectCommand.Parameters.AddWithValue("@PickingNo", TxnCriteria.strPickingNo)
                        da.SelectCommand.Parameters.AddWithValue("@SONO", strSONOValue)

                        ' Filling into Txn_Table gives the same table name as
                        ' FillSalesPickingMasterScheme, so callers can read either result the same
                        ' way.
                        da.Fill(Result, clsNewSalesPickingConstant.Terms.Txn_Table)

                        da.Dispose()

                        DBConnection.CloseDB()

                        sql = Nothing

                    Else

                        ' With an SO number, the current picking query is skipped. The latest
                        ' revision of that sales order is looked up for the company in
                        ' sm._CompCode, a sales-order criteria object is built for it, and the
                        ' sales order's own conversion method runs on the same connection.
                        Dim intRevisionNo As Integer = clsNewSalesOrder.GetLatestRevisioNo(DBConnection, TxnCriteria.strSONO, sm._CompCode)

                        Dim xTxnCriteria As New clsNewSalesOrder.GetTxnCriteria
                        xTxnCriteria.strType = clsNewSalesInvoiceConstant.TCodes.SalesOrder_Code
                        xTxnCriteria.strSoNoNo = TxnCriteria.strSONO
                        xTxnCriteria.intRevTxnNo = intRevisionNo


                        Dim oTxn As New clsNewSalesOrder(DBConnection)
                        Dim Ds As DataSet = oTxn.GetTransactionMasterConvertToInvoice(xTxnCriteria)

                        If Not Ds Is Nothing Then
                            ' Copy duplicates both the structure and the rows, so the returned
                            ' DataSet is independent of Ds. If Ds is Nothing, Result remains the
                            ' empty DataSet.
                            Result = Ds.Copy
                        End If

                    End If

            End Select

        Catch ex As Exception

            ' As in the attachment query, the error is swallowed and the method falls through to
            ' return Result as it stood when the exception occurred.
            da.Dispose()

            DBConnection.CloseDB()

            sql = Nothing

        End Try

        'get result
        GetTransactionMasterConvertToInvoice = Result

    End Function

#End Region


End Class

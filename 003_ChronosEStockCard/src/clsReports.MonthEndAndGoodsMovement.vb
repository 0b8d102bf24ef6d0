' Builds and runs two stock-reporting queries against SQL Server and adds their rows to the
' caller's DataSet. The month-end query gives one row per product, storage location and batch in
' TblGRDetail, with opening, monthly movement and closing quantities from correlated subqueries.
' The goods-movement query stacks receipt rows and issue rows into one stock-card list. Both
' methods replace the shared objDBAdp and strSQL fields, open dbconn before the fill and close it
' afterwards. On any error they show a dialog, set ev and return ds without rethrowing.
Imports DevExpress.XtraEditors

Partial Public Class clsReports
    ''' <summary>
    ''' Shared by both methods. Each call assigns a new adapter and disposes it after the fill, on
    ''' both the success path and the error path.
    ''' </summary>
    Private objDBAdp As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Holds the SQL text while it is assembled. Each method creates a fresh builder and sets the
    ''' field to Nothing when it finishes.
    ''' </summary>
    Private strSQL As System.Text.StringBuilder

#Region "Reports Section"
    ''' <summary>
    ''' Adds rows to table p_GetMonthEndReport in ds. strWhrereClause is raw SQL joined with AND, so
    ''' it may only name TblGRDetail columns. intRowLimit -1 means no limit.
    ''' </summary>
    Public Function GetMonthEndReport(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, ByVal ReferenceDate As String, Optional ByVal strWhrereClause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""

        ' For example, intRowLimit 50 gives "Top 50" right after SELECT, which caps the grouped
        ' rows. The value -1 leaves the limit empty.
        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If

        Try
            ' A reference date that IsDate rejects returns ds untouched, with no query and no
            ' message.
            If Not IsDate(ReferenceDate) Then Return ds
            Dim strStartOfMonth As String = GetStartOfMonth(ReferenceDate, sys_date_format)
            Dim strEndOfMonth As String = GetEndOfMonth(ReferenceDate, sys_date_format)
            objDBAdp = New SqlClient.SqlDataAdapter
            strSQL = New System.Text.StringBuilder
            ' Every subquery is correlated only to PrdId, LotNumber and StorageLocationId. Those
            ' are exactly the GROUP BY columns, as SQL Server requires.
            strSQL.Append("SELECT " & strRowLimit & " PrdId as ProductId , StorageLocationId, LotNumber as BatchNo, ")
            strSQL.Append("(SELECT ISNULL(SUM(iv.GRQty - iv.IssueQty),0) FROM VW_TRN_Invoice iv ")
            strSQL.Append("WHERE iv.ProductId = TblGRDetail.PrdId AND iv.BatchNo = TblGRDetail.LotNumber ")
            strSQL.Append("AND iv.StorageLocationId = TblGRDetail.StorageLocationId ")
            ' Opening quantity is GRQty minus IssueQty over the six months before the start of the
            ' reference month, excluding that start. For reference month 7 this covers months 1 to
            ' 6. Movements older than that window are not counted.
            strSQL.Append("AND iv.REFERENCEDATE >= '" & Format(DateAdd(DateInterval.Month, -6, CDate(strStartOfMonth)), sys_date_format) & "' AND iv.REFERENCEDATE < '" & Format(CDate(strStartOfMonth), sys_date_format) & "') AS OPQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(iv.GRQty),0) ")
            strSQL.Append("FROM VW_TRN_Invoice iv ")
            strSQL.Append("WHERE iv.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND iv.BatchNo = TblGRDetail.LotNumber ")
            strSQL.Append("AND iv.StorageLocationId = TblGRDetail.StorageLocationId ")
            strSQL.Append("AND ISNULL(iv.GRQty,0) <> 0 ")
            ' The monthly columns match the MONTH and YEAR of the transaction date against the
            ' reference date, so any day of that calendar month qualifies.
            strSQL.Append("AND MONTH(iv.REFERENCEDATE) = " & CDate(ReferenceDate).Month & " AND YEAR(iv.REFERENCEDATE) = " & CDate(ReferenceDate).Year & ") AS GRQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(iv.IssueQty),0) ")
            strSQL.Append("FROM VW_TRN_Invoice iv ")
            strSQL.Append("WHERE iv.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND iv.BatchNo = TblGRDetail.LotNumber ")
            strSQL.Append("AND iv.StorageLocationId = TblGRDetail.StorageLocationId ")
            strSQL.Append("AND MONTH(iv.REFERENCEDATE) = " & CDate(ReferenceDate).Month & " AND YEAR(iv.REFERENCEDATE) = " & CDate(ReferenceDate).Year & ") AS IssueQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(iss.MyBaseQty),0) ")
            strSQL.Append("FROM TblInvGRDetailSource iss ")
            strSQL.Append("WHERE iss.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND iss.BatchNo = TblGRDetail.LotNumber ")
            ' The 'OM' rows feed the adjustment column and the 'ST' rows feed the transfer column.
            ' Neither subquery filters by storage location, so each sums across all locations of
            ' the product and batch.
            strSQL.Append("AND iss.GRIssueFlag = 'OM' ")
            strSQL.Append("AND MONTH(iss.IssueDate) = " & CDate(ReferenceDate).Month & " AND YEAR(iss.IssueDate) = " & CDate(ReferenceDate).Year & ") AS OnAdjustmentQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(iss.TransferQty),0) FROM TblInvGRDetailSource iss ")
            strSQL.Append("WHERE iss.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND iss.BatchNo = TblGRDetail.LotNumber ")
            strSQL.Append("AND iss.GRIssueFlag = 'ST' ")
            strSQL.Append("AND MONTH(iss.IssueDate) = " & CDate(ReferenceDate).Month & " AND YEAR(iss.IssueDate) = " & CDate(ReferenceDate).Year & ") AS TransferQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(st.StockTakeDetTxnQty),0) FROM VW_TRN_StockTakingFiledOut st ")
            strSQL.Append("WHERE st.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND st.StockTakeDetStorageLocationId = TblGRDetail.LotNumber ")
            strSQL.Append("AND st.StorageLocationId = TblGRDetail.StorageLocationId ")
            strSQL.Append("AND MONTH(st.ReferenceDate) = " & CDate(ReferenceDate).Month & " AND YEAR(st.ReferenceDate) = " & CDate(ReferenceDate).Year & ") AS StockTakeQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(ma.AdjustmentQty),0) FROM VW_TRN_OnMovingAverage ma ")
            strSQL.Append("WHERE ma.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND ma.BatchNumber = TblGRDetail.LotNumber ")
            strSQL.Append("AND ma.StorageLocationId = TblGRDetail.StorageLocationId ")
            strSQL.Append("AND MONTH(ma.TXNDATE) = " & CDate(ReferenceDate).Month & " AND YEAR(ma.TXNDATE) = " & CDate(ReferenceDate).Year & ") AS MovingAverageQty, ")
            ' ItemLevelB is multiplied in and then divided out. For example, Qty 2, ItemLevelA 12
            ' and ItemLevelB 5 give (2*12*5)/5 = 24.
            strSQL.Append("(SELECT ISNULL(SUM((sd.Qty*sd.ItemLevelA*sd.ItemLevelB)/sd.ItemLevelB),0) FROM VW_SerialDispatchedItems sd ")
            strSQL.Append("WHERE sd.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND sd.BatchNo = TblGRDetail.LotNumber ")
            strSQL.Append("AND sd.StorageLocationId = TblGRDetail.StorageLocationId ")
            strSQL.Append("AND MONTH(sd.RefDate) = " & CDate(ReferenceDate).Month & " AND YEAR(sd.RefDate) = " & CDate(ReferenceDate).Year & ") AS DispatchedQty, ")
            strSQL.Append("(SELECT ISNULL(SUM(iv.SalesReturnQty),0) FROM VW_TRN_Invoice iv ")
            strSQL.Append("WHERE iv.ProductId = TblGRDetail.PrdId ")
            strSQL.Append("AND iv.BatchNo = TblGRDetail.LotNumber ")
            strSQL.Append("AND iv.StorageLocationId = TblGRDetail.StorageLocationId ")
            strSQL.Append("AND MONTH(iv.REFERENCEDATE) = " & CDate(ReferenceDate).Month & " AND YEAR(iv.REFERENCEDATE) = " & CDate(ReferenceDate).Year & ") AS SalesReturnQty, ")
            ' For the current calendar month, closing quantity is the live on-hand stock. For any
            ' other month it is rebuilt from invoice movements.
            If CDate(ReferenceDate).Month = Now.Month And CDate(ReferenceDate).Year = Now.Year Then
                strSQL.Append("(SELECT ISNULL(SUM(oh.CurStock),0) FROM VW_TRN_SummaryOnHandDecreasingOrderInLotNumber oh ")
                strSQL.Append("WHERE oh.ProductId = TblGRDetail.PrdId AND oh.BatchNo = TblGRDetail.LotNumber ")
                strSQL.Append("AND oh.StorageLocationId = TblGRDetail.StorageLocationId) AS ClosingQty ")
            Else
                ' Uses the same six-month start as OPQty but runs through the end-of-month value
                ' inclusive. The result is OPQty plus the month's net GRQty minus IssueQty.
                strSQL.Append("(SELECT ISNULL(SUM(iv.GRQty - iv.IssueQty),0) FROM VW_TRN_Invoice iv ")
                strSQL.Append("WHERE iv.ProductId = TblGRDetail.PrdId AND iv.BatchNo = TblGRDetail.LotNumber ")
                strSQL.Append("AND iv.REFERENCEDATE >= '" & Format(DateAdd(DateInterval.Month, -6, CDate(strStartOfMonth)), sys_date_format) & "' AND iv.REFERENCEDATE <= '" & Format(CDate(strEndOfMonth), sys_date_format) & "' ")
                strSQL.Append("AND iv.StorageLocationId = TblGRDetail.StorageLocationId ")
                strSQL.Append(") AS ClosingQty ")
            End If
            ' Rows with a null or empty PrdId are skipped.
            strSQL.Append("FROM TblGRDetail WHERE ISNULL(TblGRDetail.PrdId,'') <> '' AND TblGRDetail.CompanyId = " & company_id)

            If strWhrereClause.ToString <> String.Empty Then
                strSQL.Append(" AND " & strWhrereClause)
            End If
            strSQL.Append(" GROUP BY PrdId, StorageLocationId, LotNumber ")
            dbconn.OpenDB()
            objDBAdp.SelectCommand = New SqlClient.SqlCommand
            objDBAdp.SelectCommand.Connection = dbconn.DBConnection
            objDBAdp.SelectCommand.CommandText = strSQL.ToString
            objDBAdp.SelectCommand.CommandTimeout = CommandTimeOut
            ' If the target table has no primary key, calling again with the same ds appends the
            ' rows a second time.
            objDBAdp.Fill(ds, "p_GetMonthEndReport")
            objDBAdp.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing

        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            objDBAdp.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing
        End Try

        Return ds

    End Function
    ''' <summary>
    ''' Adds rows to table StockCardTxnDetail. Receipts are tagged SortFld 'Received' and issues
    ''' 'DateIssued'. strwhereclause is ANDed into both halves of the UNION, so it must use columns
    ''' that exist in both views.
    ''' </summary>
    Public Function GetGoodsMovementTxnDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal bFilterbyStorageTable As Boolean = False, Optional ByVal bSorting As Boolean = True, Optional ByVal intRowLimit As Integer = -1, Optional ByVal StrUnitCost As String = Nothing) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "Top " & intRowLimit
        End If
        Try
            objDBAdp = New SqlClient.SqlDataAdapter
            strSQL = New System.Text.StringBuilder
            'Get Goods Movement (WODJ/GRJ/JIJ/JOJ) Txn Details
            strSQL.Append("Select " & strRowLimit & " ProductId , LotNumber, ProductName , InvDate, ")
            strSQL.Append("'GR/IV ' eTXNP6, CurStock, QtyPurchased, QtyIssued, ")
            strSQL.Append("StorageLocationId, ")
            strSQL.Append("GRJLotNumber,GRJExpiryBatchFlag, GRJHasExpiryDate,  GRJHasAdditionalFields, InvoiceBaseUOMName, ")
            strSQL.Append("ExpiryDate, 'Received' as SortFld ")
            strSQL.Append("FROM VW_TRN_StockCARD_GR_IV ")
            strSQL.Append("Where ")
            ' Direct GR, direct IV, purchases to eliminate and goods consigned to the principal
            ' are excluded. So are rows with no product or with zero QtyPurchased.
            strSQL.Append("GRJDirectGR = 0 ")
            strSQL.Append("AND GRJDirectIV = 0 ")
            strSQL.Append("AND GRJPurchaseToEliminate = 0 ")
            strSQL.Append("AND GRJGoodsConsignedToPrincipal = 0 ")
            strSQL.Append("AND ISNULL(ProductId,'') <> '' ")
            strSQL.Append("AND ISNULL(QtyPurchased,0) <> 0 ")

            ' A nonblank StrUnitCost limits receipts to rows where INVUNITCOST or INVLEVEL2 equals
            ' the @UnitCost parameter, plus the currency condition. A null or whitespace value
            ' skips every unit-cost filter.
            If StrUnitCost IsNot Nothing AndAlso StrUnitCost.ToString.Trim <> String.Empty Then
                strSQL.Append("AND ISNULL(ProdMasterCurrency,'') = '" & en & "' ")
                strSQL.Append("AND (INVUNITCOST = @UnitCost OR INVLEVEL2 = @UnitCost) ")
            Else
                strSQL.Append(" ")
            End If

            strSQL.Append("AND CompanyId = " & company_id & " ")
            If strwhereclause.ToString <> String.Empty Then
                strSQL.Append(" AND " + strwhereclause + " ")
            End If

            ' UNION ALL keeps duplicate rows. The Top prefix sits in the first SELECT only, so
            ' issue rows are not capped.
            strSQL.Append(" UNION ALL ")
            strSQL.Append(" Select ProductId , LotNumber, ProductName , InvDate, 'GR/IV ' eTXNP6, CurStock, QtyPurchased, QtyIssued,  ")
            strSQL.Append("StorageLocationId, GRJLotNumber,GRJExpiryBatchFlag, GRJHasExpiryDate,  GRJHasAdditionalFields, InvoiceBaseUOMName, ")
            strSQL.Append("ExpiryDate , 'DateIssued' as SortFld ")
            strSQL.Append(" FROM VW_TRN_StockCARD_GI_ST_IV ")
            ' Cost-update transactions, InvCTTxn rows and eTxnP6 'ADINCPC' are excluded from the
            ' issue side.
            strSQL.Append("Where IsCostUpdateTxn = 0 AND InvCTTxn = 0 AND eTxnP6 <> 'ADINCPC' ")

            If StrUnitCost IsNot Nothing AndAlso StrUnitCost.ToString.Trim <> String.Empty Then
                strSQL.Append("AND ISNULL(INVUNITCOST,0) <> 0 ")
            Else
                strSQL.Append(" ")
            End If

            If bFilterbyStorageTable = True Then
                strSQL.Append(" ")
            End If

            If StrUnitCost IsNot Nothing AndAlso StrUnitCost.ToString.Trim <> String.Empty Then
                ' With a unit cost given, an issue row is kept only when INVUNITCOST is one of its
                ' product's MstUnitPrice prices for the same company. Those prices are joined to
                ' active product-currency price setup rows. @UnitCost itself is not applied to
                ' this half.
                strSQL.Append("AND INVUNITCOST IN (Select u.unitprice From MstUnitPrice u inner join (select k.productid, k.UnitPrice ")
                strSQL.Append(", (select active from MstCurrency ww where ww.CompanyId = " & CStr(company_id) & " and ww.currencyid = k.currencyid) as Active from VW_masterdatapriceproductcurrencysetup k where k.Active = 1 and k.CompanyId = " & CStr(company_id) & ") as x on x.productid = u.productid where u.ProductId = VW_TRN_StockCARD_GI_ST_IV.ProductId and u.CompanyId = VW_TRN_StockCARD_GI_ST_IV.CompanyId) AND CompanyId = " & CStr(company_id))
            Else
                strSQL.Append("AND CompanyId = " & company_id)
            End If

            If bFilterbyStorageTable = True Then
                strSQL.Append(" ")
            End If

            If strwhereclause.ToString <> String.Empty Then
                strSQL.Append(" AND " + strwhereclause)
            End If
            ' The ORDER BY sorts the whole union. On equal product, batch and date, 'DateIssued'
            ' sorts before 'Received', so a day's issues come before its receipts.
            If bSorting = True Then
                strSQL.Append(" ORDER BY ProductId, LotNumber, InvDate, SortFld ")
            Else
                strSQL.Append(" ")
            End If

            dbconn.OpenDB()
            objDBAdp.SelectCommand = New SqlClient.SqlCommand
            objDBAdp.SelectCommand.Connection = dbconn.DBConnection
            objDBAdp.SelectCommand.CommandText = strSQL.ToString
            If StrUnitCost IsNot Nothing AndAlso StrUnitCost.ToString.Trim <> String.Empty Then
                ' Added under the same condition that put @UnitCost into the text, so the
                ' placeholder always has a value.
                objDBAdp.SelectCommand.Parameters.AddWithValue("@UnitCost", StrUnitCost)
            End If
            objDBAdp.SelectCommand.CommandTimeout = CommandTimeOut
            objDBAdp.Fill(ds, "StockCardTxnDetail")
            objDBAdp.Dispose()
            dbconn.CloseDB()
            strSQL = Nothing

        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            dbconn.CloseDB()
            objDBAdp.Dispose()
            strSQL = Nothing
        End Try
        Return ds
    End Function

#End Region

End Class

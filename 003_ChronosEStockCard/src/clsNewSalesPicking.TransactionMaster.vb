' Reads picking transactions into DataSets so they can be shown again or carried into a sales
' return, invoice or delivery order. Each function builds SQL text from the criteria's strType and
' from whether sales-order and picking numbers are given. It runs that text through one
' SqlDataAdapter and returns the DataSet under fixed table names: "Master", "Detail" or "Tax".
' Saved rows come from the xtSalesPicking tables, and reserve rows from temporary tables picked by
' TAutoNumber = intRevTxnNo. Every function calls DB.OpenDB before filling and DB.CloseDB on both
' the success and the exception path. The DataSet is returned even when a fill fails, so callers
' get an empty or partly filled set instead of an exception.
Imports System.Data.SqlClient

Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Get the transaction master data for any saved table or reserve table
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        ' These are declared as Nothing outside the Try so the Catch block can reach the adapter.
        ' All three are created as the first statements inside the Try.
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim query As System.Text.StringBuilder = Nothing

        Try

            da = New SqlDataAdapter()
            ds = New DataSet()
            query = New System.Text.StringBuilder()
            Dim sWHERE As String = String.Empty

            ' Only "Saved" and "Reserve" build SQL. Any other strType leaves the builder empty,
            ' the Fill fails on the empty command text, and the Catch returns the new, empty
            ' DataSet.
            Select Case TxnCriteria.strType
            Case "Saved"
                ' A missing or blank sales-order number filters by picking number alone. For
                ' example, strSONO = "  " trims to empty and gives only NewSalesPickingNo =
                ' @PickingNo, while "SO100" also requires RefNo = @SONO. Both values are bound as
                ' parameters below, not written into the text.
                If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim() = String.Empty Then
                    sWHERE = "      WHERE		" & _
                                 "					NewSalesPickingNo = @PickingNo"
                Else
                    sWHERE = "      WHERE		" & _
                                 "					RefNo = @SONO " & _
                                 "					AND NewSalesPickingNo = @PickingNo"
                End If
                query.Append("")

                ' Columns are aliased (TxnNo, TxnDate, and so on) so this branch returns the same
                ' column names as the reserve branch. The WHERE clause chosen above is appended
                ' right after FROM.
                query.Append("  SELECT      ID," & _
                              "             NewSalesPickingNo as TxnNo, " & _
                              "             PickingDate as TxnDate, " & _
                              "             RefNo, " & _
                              "             TaxDate, " & _
                              "             CustomerID, " & _
                              "             CustomerName, " & _
                              "             Message, " & _
                              "             Description, " & _
                              "             BAddr1, " & _
                              "             BAddr2, " & _
                              "             BAddr3, " & _
                              "             BAddr4, " & _
                              "             SAddr1, " & _
                              "             SAddr2, " & _
                              "             SAddr3, " & _
                              "             SAddr4, " & _
                              "             ContactPerson, " & _
                              "             TelNo, " & _
                              "             FaxNo, " & _
                              "             Note, " & _
                              "             Remarks, " & _
                              "             Project, " & _
                              "             DeliveryDate, " & _
                              "             SalesLocation, " & _
                              "             ShipVia, " & _
                              "             FOB, " & _
                              "             Cur, " & _
                              "             ExRate, " & _
                              "             PayTerm, " & _
                              "             TotalExTax, " & _
                              "             GSTVal, " & _
                              "             TotalAftGST, " & _
                              "             Tax, " & _
                              "             Hdr1, " & _
                              "             Hdr2, " & _
                              "             Hdr3, " & _
                              "             Hdr4, " & _
                              "             Hdr5, " & _
                              "             SalesPerson, " & _
                              "             SONO, " & _
                              "             QtationNo " & _
                              " FROM		xtSalesPickingMaster ")

                query.Append(sWHERE)

            Case "Reserve"

                ' The reserve master table name is built from the string GetColStrBuilderAs
                ' returns, placed between "tmp" and "MasterTable". The two calls before it are
                ' made on the same instance before that string is read, so keep them in this
                ' order.
                Dim _ColStr As clsCustomInfoOp = New clsCustomInfoOp()
                _ColStr.RestoreCustomLName("SalesPicking")
                _ColStr.ReserveColStr("1|4|3")
                Dim strColStr As String = _ColStr.GetColStrBuilderAs()

                ' Reserve columns carry different names, so each is aliased to the saved-table
                ' name; for example, TaxAmt becomes GSTVal and CurrencyCode becomes Cur. This
                ' keeps the result shape identical to the "Saved" branch. The row is chosen by
                ' TAutoNumber, whose value is written straight into the SQL text.
                query.Append("  SELECT      CustomKey as ID," & _
                              "             NewSalesPickingNo as TxnNo, " & _
                              "             PickingDate as TxnDate, " & _
                              "             RefNo, " & _
                              "             TaxDate, " & _
                              "             CustomerID, " & _
                              "             CustomerName, " & _
                              "             Message, " & _
                              "             Description, " & _
                              "             BAddr1, " & _
                              "             BAddr2, " & _
                              "             BAddr3, " & _
                              "             BAddr4, " & _
                              "             SAddr1, " & _
                              "             SAddr2, " & _
                              "             SAddr3, " & _
                              "             SAddr4, " & _
                              "             ContactPerson, " & _
                              "             TelNo, " & _
                              "             FaxNo, " & _
                              "             Note, " & _
                              "             Remarks, " & _
                              "             Project, " & _
                              "             DeliveryDate, " & _
                              "             SalesLocation, " & _
                              "             ShipVia, " & _
                              "             FOB, " & _
                              "             CurrencyCode as Cur , " & _
                              "             ExchangeRate as ExRate, " & _
                              "             PayTerm, " & _
                              "             TotalExcludeTax as TotalExTax, " & _
                              "             TaxAmt as GSTVal, " & _
                              "             TotalIncludeTax as TotalAftGST, " & _
                              "             TaxCode as Tax, " & _
                              "             Hdr1, " & _
                              "             Hdr2, " & _
                              "             Hdr3, " & _
                              "             Hdr4, " & _
                              "             Hdr5, " & _
                              "             SalesPerson, " & _
                              "             SONO, " & _
                              "             QtationNo " & _
                              " FROM      tmp" & strColStr & "MasterTable " & _
                              " WHERE     TAutoNumber = " & TxnCriteria.intRevTxnNo & " ")
            End Select

            DB.OpenDB()

            ' A fresh command is attached to the adapter on each call and uses the connection
            ' exposed by DB.DBConnection after DB.OpenDB.
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = query.ToString()
            ' Both parameters are added whichever branch ran. A Nothing value is swapped for an
            ' empty string because AddWithValue with Nothing leaves the parameter without a value,
            ' and SQL Server then reports it as not supplied. Parameters the SQL does not
            ' reference cause no error.
            da.SelectCommand.Parameters.AddWithValue("@PickingNo", If(TxnCriteria.strPickingNo, String.Empty))
            da.SelectCommand.Parameters.AddWithValue("@SONO", If(TxnCriteria.strSONO, String.Empty))
            ' Rows land in a table named "Master", and callers read them by that name.
            da.Fill(ds, "Master")

            ' Disposal and DB.CloseDB are repeated in the Catch so they run whether or not the
            ' fill succeeds.
            da.Dispose()
            DB.CloseDB()
            query = Nothing

        Catch ex As System.Exception

            ' Any failure ends here without being rethrown, for example a missing table or bad SQL
            ' text. ds is then returned holding whatever Fill loaded before the error.
            da.Dispose()

            DB.CloseDB()
            query = Nothing
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' Get the transaction Detail data for reserve table
    ''' </summary>
    Public Function GetTransactionDetailConvertToSalesReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim query As System.Text.StringBuilder = Nothing

        ' queryTax holds a second SELECT that runs on the same adapter after the detail query.
        Dim queryTax As System.Text.StringBuilder = Nothing

        Try

            da = New SqlDataAdapter()
            ds = New DataSet()
            query = New System.Text.StringBuilder()

            queryTax = New System.Text.StringBuilder()


            Dim sWHERE As String = String.Empty

            ' Only "Reserve" is handled. For other strType values both builders stay empty, the
            ' first Fill fails, and the Catch returns the empty DataSet.
            Select Case TxnCriteria.strType
            Case "Reserve"

                ' RecNo, Delete1, Remark2, Remark3 and TaxFlag are constants (0 or '') so the
                ' table has those columns even though no source field feeds them. Loc joins
                ' location and batch; for example, "A1" and "B7" give "A1 - B7". Under SQL
                ' Server's default null-concatenation setting, a NULL in either part makes Loc
                ' NULL.
                query.Append(" SELECT	0 as RecNo, " & _
                "				'' as Delete1, " & _
                "				TTxnSequence as TTxnSequence, " & _
                "				TItemCode as AccNo, " & _
                "				TDescription as Description, " & _
                "				TQty as Qty, " & _
                "				TShortQty as ShortQty, " & _
                "				TDisPercent as DisPercent, " & _
                "				TDisAmt as DisAmt, " & _
                "				TUnitCost as UnitCost, " & _
                "				TToLocation + ' - ' +  TBatchNumber  as Loc, " & _
                "				TTotalAmt as Total, " & _
                "				TToLocation as ToLoc, " & _
                "				TBatchNumber as BatchNo, " & _
                "				TExpDate as ExpiryDate, " & _
                "				TTaxCode as Tax, " & _
                "				TProject as Project, " & _
                "				TRemark1 as Remark1, " & _
                "				'' as Remark2, " & _
                "				'' as Remark3, " & _
                "				TRemark4 as Remark4, " & _
                "				TRemark5 as Remark5, " & _
                "				TSONo as SONO, " & _
                "				TDeliveryNo as DONO, " & _
                "				'' as TaxFlag, " & _
                "				TUnitMeasure as UnitMeasure, " & _
                "				TUOMQty as UOMQty, " & _
                "               TUOMShortQty as UOMShortQty " & _
                " FROM tmp" & _
                " WHERE     TAutoNumber = " & TxnCriteria.intRevTxnNo & " ")

                ' TaxOrder puts '1' before the tax code when Code is NULL and '2' otherwise, so
                ' "SR" with no Code gives "1SR". Sorting on TaxOrder therefore lists those codes
                ' first. IncAmt and TaxAmt are summed within each TaxCode, RateID, TaxAmt and Code
                ' group.
                queryTax.Append("  SELECT      TaxCode, " & _
                                "               Case When Code Is NULL Then '1' + TaxCode Else '2' + TaxCode End As TaxOrder, " & _
                                "               RateID as Rate, " & _
                                "               Sum(IncAmt) As IncAmt , " & _
                                "               Sum (TaxAmt) As TaxAmt " & _
                                " FROM tmpxSalesPicking_TaxDetail " & _
                                " WHERE     TAutoNumber = " & TxnCriteria.intRevTxnNo & "" & _
                                " GROUP BY  TaxCode,RateID,TaxAmt,Code ")

            End Select

            DB.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = query.ToString()
            da.Fill(ds, "Detail")

            ' Reusing the adapter with new command text adds a second table, "Tax", to the same
            ' DataSet. If only this query fails, the Catch returns ds with "Detail" already
            ' filled.
            da.SelectCommand.CommandText = queryTax.ToString()
            da.Fill(ds, "Tax")

            da.Dispose()

            DB.CloseDB()
            query = Nothing

        Catch ex As System.Exception

            da.Dispose()
            DB.CloseDB()
            query = Nothing
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' Get the transaction Detail data for reserve table
    ''' </summary>
    Public Function GetTransactionDetailConvertToInvoice(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim query As System.Text.StringBuilder = Nothing

        Try

            da = New SqlDataAdapter()
            ds = New DataSet()
            query = New System.Text.StringBuilder()
            Dim sWHERE As String = String.Empty

            ' Only "Reserve" builds SQL here, so other strType values reach the Catch with an
            ' empty command and return an empty DataSet.
            Select Case TxnCriteria.strType
            Case "Reserve"

                ' Three shapes are possible. With a sales-order and picking number, picking detail
                ' rows are matched on RefItemInvtID. With only a sales-order number, they are
                ' matched on RefNo. With no sales-order number, grouped picking detail is combined
                ' with the reserve rows. The first two shapes are also split by account mode.
                If Not TxnCriteria.strSONO Is Nothing AndAlso TxnCriteria.strSONO.Trim() <> String.Empty Then

                    ' A Nothing strPickingNo is treated like a blank one, so the RefNo filter
                    ' below is used.
                    If TxnCriteria.strPickingNo IsNot Nothing AndAlso TxnCriteria.strPickingNo.Trim() <> String.Empty Then

                        ' Account mode matches picking rows by RefItemInvtID alone. Otherwise the
                        ' rows must also have PPQty equal to PPQtyLevel.
                        If modGlobal.Sys.IsAccountMode Then

                            ' Only rows not yet fully delivered are returned, both in base units
                            ' and in UOM units, with NULL counted as 0. For example, TQty 10 with
                            ' TDoQty 4 qualifies, TDoQty 10 does not, and a NULL TQty never does.
                            query.Append("  SELECT		0 as RecNo, " & _
                                    " 					'' as Delete1, " & _
                                    "					A.TTxnSequence as TTxnSequence, " & _
                                    "					A.TItemCode as AccNo, " & _
                                    "					A.TDescription as Description, " & _
                                    "					A.TQty as Qty, " & _
                                    "					A.TShortQty as ShortQty, " & _
                                    "					A.TDisPercent as DisPercent, " & _
                                    "					A.TDisAmt as DisAmt, " & _
                                    "					A.TUnitCost as UnitCost, " & _
                                    "					A.TToLocation + ' - ' +  A.TBatchNumber  as Loc, " & _
                                    "					A.TTotalAmt as Total, " & _
                                    "					A.TToLocation as ToLoc, " & _
                                    "					A.TBatchNumber as BatchNo, " & _
                                    "					A.TExpDate as ExpiryDate, " & _
                                    "					A.TTaxCode as Tax, " & _
                                    "					A.TProject as Project, " & _
                                    "					A.TRemark1 as Remark1, " & _
                                    "					'' as Remark2, " & _
                                    "					'' as Remark3, " & _
                                    "					A.TRemark4 as Remark4, " & _
                                    "					A.TRemark5 as Remark5, " & _
                                    "					A.TSONo as SONO, " & _
                                    "					A.TDeliveryNo as DONO, " & _
                                    "					'' as TaxFlag, " & _
                                    "					A.TUnitMeasure as UnitMeasure, " & _
                                    "					A.TUOMQty as UOMQty, " & _
                                    "                   A.TUOMShortQty as UOMShortQty " & _
                                    " FROM xtSalesPickingDetail A " & _
                                    "           WHERE (ISNULL(A.TQty,0) > ISNULL(A.TDoQty,0)) " & _
                                    "           AND (ISNULL(A.TUOMQty,0) > ISNULL(A.TUOMDoQty,0)) " & _
                                    "           AND RefItemInvtID = @PickingNo ")

                        Else

                            ' PPQtyLevel is written into the SQL text as its string form, not
                            ' bound as a parameter.
                            query.Append("  SELECT		0 as RecNo, " & _
                                    " 					'' as Delete1, " & _
                                    "					D.TTxnSequence as TTxnSequence, " & _
                                    "					D.TItemCode as AccNo, " & _
                                    "					D.TDescription as Description, " & _
                                    "					D.TQty as Qty, " & _
                                    "					D.TShortQty as ShortQty, " & _
                                    "					D.TDisPercent as DisPercent, " & _
                                    "					D.TDisAmt as DisAmt, " & _
                                    "					D.TUnitCost as UnitCost, " & _
                                    "					D.TToLocation + ' - ' +  D.TBatchNumber  as Loc, " & _
                                    "					D.TTotalAmt as Total, " & _
                                    "					D.TToLocation as ToLoc, " & _
                                    "					D.TBatchNumber as BatchNo, " & _
                                    "					D.TExpDate as ExpiryDate, " & _
                                    "					D.TTaxCode as Tax, " & _
                                    "					D.TProject as Project, " & _
                                    "					D.TRemark1 as Remark1, " & _
                                    "					'' as Remark2, " & _
                                    "					'' as Remark3, " & _
                                    "					D.TRemark4 as Remark4, " & _
                                    "					D.TRemark5 as Remark5, " & _
                                    "					D.TSONo as SONO, " & _
                                    "					D.TDeliveryNo as DONO, " & _
                                    "					'' as TaxFlag, " & _
                                    "					D.TUnitMeasure as UnitMeasure, " & _
                                    "					D.TUOMQty as UOMQty, " & _
                                    "                   D.TUOMShortQty as UOMShortQty " & _
                                    " FROM xtSalesPickingDetail D          " & _
                                    "           WHERE (ISNULL(D.TQty,0) > ISNULL(D.TDoQty,0)) " & _
                                    "           AND (ISNULL(D.TUOMQty,0) > ISNULL(D.TUOMDoQty,0)) " & _
                                    "           AND RefItemInvtID = @PickingNo " & _
                                    "           AND PPQty = " & modGlobal.Sys.PPQtyLevel)
                        End If


                    Else

                        ' With no picking number, rows are matched on the detail's RefNo against
                        ' the sales-order number. The same outstanding-quantity test applies, and
                        ' there is no account-mode split.
                        query.Append("  SELECT		0 as RecNo, " & _
                                                " 					'' as Delete1, " & _
                                                "					A.TTxnSequence as TTxnSequence, " & _
                                                "					A.TItemCode as AccNo, " & _
                                                "					A.TDescription as Description, " & _
                                                "					A.TQty as Qty, " & _
                                                "					A.TShortQty as ShortQty, " & _
                                                "					A.TDisPercent as DisPercent, " & _
                                                "					A.TDisAmt as DisAmt, " & _
                                                "					A.TUnitCost as UnitCost, " & _
                                                "					A.TToLocation + ' - ' +  A.TBatchNumber  as Loc, " & _
                                                "					A.TTotalAmt as Total, " & _
                                                "					A.TToLocation as ToLoc, " & _
                                                "					A.TBatchNumber as BatchNo, " & _
                                                "					A.TExpDate as ExpiryDate, " & _
                                                "					A.TTaxCode as Tax, " & _
                                                "					A.TProject as Project, " & _
                                                "					A.TRemark1 as Remark1, " & _
                                                "					'' as Remark2, " & _
                                                "					'' as Remark3, " & _
                                                "					A.TRemark4 as Remark4, " & _
                                                "					A.TRemark5 as Remark5, " & _
                                                "					A.TSONo as SONO, " & _
                                                "					A.TDeliveryNo as DONO, " & _
                                                "					'' as TaxFlag, " & _
                                                "					A.TUnitMeasure as UnitMeasure, " & _
                                                "					A.TUOMQty as UOMQty, " & _
                                                "                   A.TUOMShortQty as UOMShortQty " & _
                                                " FROM xtSalesPickingDetail A " & _
                                                "           WHERE (ISNULL(A.TQty,0) > ISNULL(A.TDoQty,0)) " & _
                                                "           AND (ISNULL(A.TUOMQty,0) > ISNULL(A.TUOMDoQty,0)) " & _
                                                "           AND RefNo = @SONO ")

                    End If

                Else

                    ' With no sales-order number, the outstanding picking detail is grouped and
                    ' then combined with the reserve rows by the UNION ALL below. The SELECT is
                    ' built in pieces so the AccNo source can vary.
                    query.Append("  SELECT    0 as RecNo, " & _
                            "           '' as Delete1, " & _
                            "           TTxnSequence as TTxnSequence, ")

                    ' AccNo comes from DocNo in account mode and from RefItemInvtID otherwise. The
                    ' GROUP BY below uses the same If, so the two must change together.
                    If modGlobal.Sys.IsAccountMode Then

                        query.Append("        DocNo as AccNo, " & _
                          "           TDescription as Description, ")


                    Else

                        query.Append("        RefItemInvtID as AccNo, " & _
                          "           TDescription as Description, ")

                    End If

                    ' TQty and TShortQty are the only aggregated columns. Rows that match in every
                    ' grouped column collapse into one row that keeps the larger quantities. For
                    ' example, two identical rows with TQty 5 and 8 give a single row with Qty 8.
                    query.Append("           Max(TQty) as Qty, " & _
                                 "           Max(TShortQty) as ShortQty, " & _
                                 "           TDisPercent as DisPercent , " & _
                                 "           TDisAmt as DisAmt , " & _
                                 "           TUnitCost as UnitCost, " & _
                                 "           TToLocation + ' - ' +  TBatchNumber  as Loc, " & _
                                 "           TTotalAmt as Total, " & _
                                 "           TToLocation as ToLoc, " & _
                                 "           TBatchNumber as BatchNo, " & _
                                 "           TExpDate as ExpiryDate, " & _
                                 "           TTaxCode as Tax, " & _
                                 "           TProject as Project, " & _
                                 "           TRemark1 as Remark1, " & _
                                 "           '' as Remark2, " & _
                                 "           '' as Remark3, " & _
                                 "           TRemark4 as Remark4, " & _
                                 "           TRemark5 as Remark5, " & _
                                 "           TSONo as SONO, " & _
                                 "           TDeliveryNo as DONO, " & _
                                 "           '' as TaxFlag, " & _
                                 "           TUnitMeasure as UnitMeasure, " & _
                                 "           TUOMQty as UOMQty, " & _
                                 "           TUOMShortQty as UOMShortQty " & _
                                 " FROM xtSalesPickingDetail " & _
                                 " WHERE (ISNULL(TQty,0) > ISNULL(TDoQty,0)) " & _
                                 " AND (ISNULL(TUOMQty,0) > ISNULL(TUOMDoQty,0)) ")

                    ' Every non-aggregated column in the SELECT must appear in this list. A column
                    ' added to the SELECT above has to be added here too, or SQL Server rejects
                    ' the query.
                    query.Append(" GROUP BY " & If(modGlobal.Sys.IsAccountMode, "DocNo", "RefItemInvtID") & " ,TBatchNumber ,TTxnSequence, TDescription,TDisPercent ,TDisAmt ,TUnitCost, " & _
                     " TToLocation ,TTotalAmt , TToLocation , TBatchNumber , TExpDate ,  TTaxCode , TProject   ,   TRemark1 ," & _
                     " TRemark4   , TRemark5   , TSONo   , TDeliveryNo   , TUnitMeasure , TUOMQty  ,   TUOMShortQty ")

                    ' UNION ALL keeps duplicate rows from both halves. This half needs the same
                    ' columns in the same order as the grouped half, and it takes AccNo from
                    ' TItemCode. Its rows are limited to the reserve transaction numbered by
                    ' intRevTxnNo.
                    query.Append(" UNION ALL" & _
                    "  SELECT    0 as RecNo, " & _
                    "           '' as Delete1, " & _
                    "           TTxnSequence as TTxnSequence, " & _
                    "           TItemCode as AccNo, " & _
                    "           TDescription as Description, " & _
                    "           TQty as Qty, " & _
                    "           TShortQty as ShortQty, " & _
                    "           TDisPercent as DisPercent , " & _
                    "           TDisAmt as DisAmt , " & _
                    "           TUnitCost as UnitCost, " & _
                    "           TToLocation + ' - ' +  TBatchNumber  as Loc, " & _
                    "           TTotalAmt as Total, " & _
                    "           TToLocation as ToLoc, " & _
                    "           TBatchNumber as BatchNo, " & _
                    "           TExpDate as ExpiryDate, " & _
                    "           TTaxCode as Tax, " & _
                    "           TProject as Project, " & _
                    "           TRemark1 as Remark1, " & _
                    "           '' as Remark2, " & _
                    "           '' as Remark3, " & _
                    "           TRemark4 as Remark4, " & _
                    "           TRemark5 as Remark5, " & _
                    "           TSONo as SONO, " & _
                    "           TDeliveryNo as DONO, " & _
                    "           '' as TaxFlag, " & _
                    "           TUnitMeasure as UnitMeasure, " & _
                    "           TUOMQty as UOMQty, " & _
                    "           TUOMShortQty as UOMShortQty " & _
                    " FROM tmp" & _
                    " WHERE     TAutoNumber = " & TxnCriteria.intRevTxnNo & " ")


                End If

        End Select

            DB.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = query.ToString()
            ' Both parameters are bound whichever shape was built, with Nothing turned into an
            ' empty string so each has a value.
            da.SelectCommand.Parameters.AddWithValue("@PickingNo", If(TxnCriteria.strPickingNo, String.Empty))
            da.SelectCommand.Parameters.AddWithValue("@SONO", If(TxnCriteria.strSONO, String.Empty))
            da.Fill(ds, "Detail")

            da.Dispose()

            DB.CloseDB()
            query = Nothing

        Catch ex As System.Exception

            da.Dispose()
            DB.CloseDB()
            query = Nothing
        End Try

        Return ds
    End Function
    ''' <summary>
    ''' Get the transaction Detail data for reserve table
    ''' </summary>
    Public Function GetTransactionDetailConvertToDeliveryOrder(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim query As System.Text.StringBuilder = Nothing

        Try

            da = New SqlDataAdapter()
            ds = New DataSet()
            query = New System.Text.StringBuilder()
            Dim sWHERE As String = String.Empty

            Select Case TxnCriteria.strType
            Case "Reserve"

                ' This result uses a narrower column set than the other detail functions: it has
                ' no placeholder, remark, sales-order or UOM columns.
                query.Append("  SELECT      A.TTxnSequence as TTxnSequence, " & _
                              "             A.TItemCode as AccNo, " & _
                              "             A.TDescription as Description, " & _
                              "             A.TQty as Qty, " & _
                              "             A.TShortQty as ShortQty, " & _
                              "             A.TDisPercent as DisPercent , " & _
                              "             A.TDisAmt as DisAmt , " & _
                              "             A.TUnitCost as UnitCost, " & _
                              "             A.TToLocation + ' - ' +  A.TBatchNumber  as Loc, " & _
                              "             A.TTotalAmt as Total, " & _
                              "             A.TToLocation as ToLoc, " & _
                              "             A.TBatchNumber as BatchNo, " & _
                              "             A.TExpDate as ExpiryDate, " & _
                              "             A.TTaxCode as Tax, " & _
                              "             A.TProject as Project " & _
                              " FROM tmp A ")



                ' Nothing is checked first so that Trim is never called on a null string. The join
                ' is added only when the sales-order number is non-blank.
                If TxnCriteria.strSONO IsNot Nothing Then
                    If TxnCriteria.strSONO.Trim <> String.Empty Then
                        ' The derived table sums UOM quantities per item, sales order and batch
                        ' across all picking detail. A reserve row survives only if its matching
                        ' group has a positive UOMShortQty total and its TSONo equals @SONO. For
                        ' example, two picking rows with UOMShortQty 2 and 0 sum to 2, so the row
                        ' is kept; if the totals are 0, the row is dropped.
                        query.Append(" INNER JOIN(SELECT	TItemCode, TSONo, TBatchNumber, " & _
  "								sum(UOMQty) as UOMQty, " & _
  "								sum(UOMDoQty) as UOMDoQty, " & _
  "								sum(UOMShortQty) as UOMShortQty " & _
  "				FROM xtSalesPickingDetail " & _
  "				GROUP BY TItemCode, TSONo, TBatchNumber) B ON " & _
       "				A.TItemCode = B.TItemCode " & _
       "				AND A.TSONo = B.TSONo " & _
       "				AND A.TBatchNumber = B.TBatchNumber " & _
       " AND (ISNULL(B.UOMShortQty,0) > 0) " & _
       "    And A.TSONo = @SONO ")
                    End If
                End If
                ' The WHERE clause goes after the optional join, so the TAutoNumber filter applies
                ' in both cases.
                query.Append(" WHERE     A.TAutoNumber = " & TxnCriteria.intRevTxnNo & " ")

        End Select

            DB.OpenDB()
            da.SelectCommand = New SqlCommand()
            da.SelectCommand.Connection = DB.DBConnection
            da.SelectCommand.CommandText = query.ToString()
            ' Only @SONO appears in this SQL, and it is bound even when the join was skipped; a
            ' Nothing value becomes an empty string.
            da.SelectCommand.Parameters.AddWithValue("@SONO", If(TxnCriteria.strSONO, String.Empty))
            da.Fill(ds, "Detail")

            da.Dispose()

            DB.CloseDB()
            query = Nothing

        Catch ex As System.Exception

            da.Dispose()
            DB.CloseDB()
            query = Nothing
        End Try

        Return ds
    End Function

End Class

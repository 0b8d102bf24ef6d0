' Gathers sales order data for automatic picking. AutoPickingConsolidateSalesDetail takes a
' comma-separated list of sales order numbers and looks up each one's latest revision. It fetches
' that revision's pick-list detail rows, numbers them in one sequence across all orders and merges
' them into a single table. GetTransactionMasterFromSalesOrder reads one order revision's header
' into a SalesPickingRevRelTable. The shared ReturnCorrectRowForInsertIntoSalesPickingDetail
' copies a proposed line into a picking detail row. Both instance functions query through the
' connection held by objDb, so it must be set before either is called.
Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Database settings whose DBConnection every query in the two instance functions uses; each
    ''' dereferences it directly.
    ''' </summary>
    Private objDb As DBsetting

    ''' <summary>
    ''' Besides returning the merged rows, this rewrites _Info's arrSoNO with each matched order
    ''' number and its revision. If no order yields detail rows, the returned DataSet has no tables
    ''' at all.
    ''' </summary>
    Public Function AutoPickingConsolidateSalesDetail(ByRef _Info As AutoPickingResult) As DataSet
        Dim arrClass As New ArrayList
        Dim strTmpOrderNo As String = _Info.GetAutoPickInfo.strSoNO

        ' The split does not trim, so "A, B" looks up "A" and " B" with its leading space. An
        ' empty list gives one empty number.
        Dim aryTmp As String() = strTmpOrderNo.Split(","c)
        ' Cleared so that only orders matched in this call are listed.
        _Info.GetAutoPickInfo.arrSoNO.Clear()

        Dim objSalesPick As DataSet = New DataSet

        'Loop thru the txn detail.
        Dim intNo As Int32 = 1

        ' intNo is not reset per order. If the first order has 3 lines and the second 2, they get
        ' Rowid 1 to 3 and 4 to 5.
        For i As Integer = 0 To aryTmp.Length - 1

            Dim RevTxnNo As Object

            ' MAX returns NULL, read back as DBNull, when no master row matches the number and
            ' company. Single quotes are doubled so the number stays inside its string literal.
            RevTxnNo = ExecuteScalar(objDb.DBConnection, "SELECT MAX(RevisionTransactionNo) FROM SalesOrderMaster WHERE SoNo = '" & aryTmp(i).ToString.Replace("'", "''") & "' AND CompanyID = " & _Info.GetAutoPickInfo.intCompanyID & " ")

            ' Unmatched order numbers are skipped without error and are not added to arrSoNO.
            If Not Convert.IsDBNull(RevTxnNo) Then

                ''Get the Latest Revised Sales Order
                Dim objSales As New clsNewSalesOrder(objDb)
                Dim _TxnCriteria As New clsNewSalesOrder.GetTxnCriteria
                _TxnCriteria.strSoNoNo = aryTmp(i).ToString
                _TxnCriteria.intRevTxnNo = RevTxnNo
                _TxnCriteria.strType = "SO"
                ' Added before the detail is fetched, so an order with no detail rows is still
                ' listed here.
                _Info.GetAutoPickInfo.arrSoNO.Add(aryTmp(i), CInt(RevTxnNo))

                Dim dsTmp As DataSet = objSales.GetTransactionDetailConvertToPickList(_TxnCriteria)

                ''Set the Next Sequence No
                If Not dsTmp Is Nothing AndAlso dsTmp.Tables.Count > 0 AndAlso dsTmp.Tables(0).Rows.Count > 0 Then
                    For intCnt As Integer = 0 To dsTmp.Tables(0).Rows.Count - 1
                        ' Overwrites the Rowid from the source so that IDs stay unique once
                        ' several orders are merged.
                        dsTmp.Tables(0).Rows(intCnt)("Rowid") = intNo
                        intNo += 1
                    Next

                    ' The first non-empty table is copied to set the schema. ImportRow copies
                    ' later rows by column name, so a column missing from the first table is
                    ' dropped.
                    If objSalesPick.Tables.Count = 0 Then
                        objSalesPick.Tables.Add(dsTmp.Tables(0).Copy)
                    Else
                        For Each objRow As DataRow In dsTmp.Tables(0).Rows
                            ' Rows marked deleted are left out of the merge.
                            If objRow.RowState <> DataRowState.Deleted Then
                                objSalesPick.Tables(0).ImportRow(objRow)
                            End If
                        Next
                    End If
                End If

            End If
        Next

        Return objSalesPick
    End Function

    ''' <summary>
    ''' Fills a picking detail row from a proposed line. PickedQty is set to the proposed Qty only
    ''' when validate is True; otherwise it keeps whatever AddDBNullValueIntoDataRow left.
    ''' </summary>
    Public Shared Sub ReturnCorrectRowForInsertIntoSalesPickingDetail(ByVal _RowToInsert As DataRow, ByVal _ProposedRow As DataRow, Optional ByVal validate As Boolean = False)
        ' Runs first so that the assignments below win. Any column not set here keeps the value
        ' this call gave it.
        AddDBNullValueIntoDataRow(_RowToInsert)

        _RowToInsert("ItemCode") = _ProposedRow("ItemCode")
        ' Delivery, lot and contract fields are cleared to empty strings, while ExpDate becomes
        ' DBNull.
        _RowToInsert("DeliveryDate") = String.Empty
        _RowToInsert("CustLotNo") = String.Empty
        _RowToInsert("IntLotNo") = String.Empty
        _RowToInsert("ExpDate") = DBNull.Value
        _RowToInsert("Contract") = String.Empty
        ' The proposed Qty becomes the ordered quantity, not the picked one.
        _RowToInsert("QtyOrdered") = _ProposedRow("Qty")
        If (validate) Then

            _RowToInsert("PickedQty") = _ProposedRow("Qty")
        End If
        _RowToInsert("UOM") = _ProposedRow("UOM")
        _RowToInsert("ItemRemark") = _ProposedRow("ItemRemark")
        _RowToInsert("ReservedCol1") = _ProposedRow("ReservedCol1")
        _RowToInsert("ReservedCol2") = _ProposedRow("ReservedCol2")
        _RowToInsert("ReservedCol3") = _ProposedRow("ReservedCol3")
        _RowToInsert("ReservedCol4") = _ProposedRow("ReservedCol4")
        _RowToInsert("ReservedCol5") = _ProposedRow("ReservedCol5")
        _RowToInsert("ReservedCol6") = _ProposedRow("ReservedCol6")
        _RowToInsert("ReservedCol7") = _ProposedRow("ReservedCol7")
        _RowToInsert("ReservedCol8") = _ProposedRow("ReservedCol8")
        _RowToInsert("AvgCost") = _ProposedRow("AvgCost")

    End Sub

    ''' <summary>
    ''' Only strType "SO" builds a query. The revision selected is TxnCriteria.intRevTxnNo, matched
    ''' against TxnNo.
    ''' </summary>
    Public Function GetTransactionMasterFromSalesOrder(ByRef TxnCriteria As clsNewSalesOrder.GetTxnCriteria) As SalesPickingRevRelTable

        Dim Result As New SalesPickingRevRelTable
        Try
            Dim dataAdapter As New SqlClient.SqlDataAdapter
            Dim sqlCmd As New SqlClient.SqlCommand
            Dim sqlBuilder As New System.Text.StringBuilder
            sqlCmd.Connection = objDb.DBConnection
            dataAdapter.SelectCommand = sqlCmd
            Dim objDs As New DataSet

            Select Case TxnCriteria.strType
                Case "SO"
                    'get transaction master

                    With sqlBuilder
                        .Append("SELECT SalesOrderMaster.SoNo,PickQtyAsOrdQty,SalesOrderMaster.CompanyID,SalesOrderMaster.LocationID,SalesOrderMaster.LogisticInvNo,SalesOrderMaster.GroupInvoiceNo,")
                        .Append("TxnDate, BillTo,Status,Contact, CreationDate, CustCode, CustName, CustPoNo, FaxNo, ModDate, ModUser, PayTerm, Creator,")
                        .Append("Remark,SalesOrderMaster.TxnNo,Currency,SalesOrderMaster.ShipTo, SalesRep, TelNo,ReservedCol1,ReservedCol2,ReservedCol3,ReservedCol4,ReservedCol5,")
                        .Append("ReservedCol6,ReservedCol7,ReservedCol8,ReservedCol9,ReservedCol10,ReservedCol11,ReservedCol12,ReservedCol13,ReservedCol14,")
                        ' RecordID falls back to the detail line's SoNo when it is NULL.
                        .Append("ReservedCol15,RevisionNo,IsConvertToPO,Priority,ISNULL(RecordID,SalesOrderDetail.SoNo) as 'RecordID',AutoAllocateWhenConsign,BillingCurrencyCode,BillingExchangeRate,BillingConversionFormula,")
                        ' 'True' only when the order's detail lines use exactly one distinct
                        ' ShipTo. Lines to X, X and Y count 2 and give 'False'. With no detail
                        ' lines the count is NULL, becomes 0 and gives 'False'.
                        .Append("CASE ISNULL(CountShipTo,0) WHEN 1 THEN 'True' ELSE 'False' END AS 'IsShiptoSame',ISNULL(ReservedCol11,0) as 'ReservedCol11',ISNULL(ReservedCol12,0) as 'ReservedCol12',ISNULL(ReservedCol13,0) as 'ReservedCol13',ISNULL(ReservedCol14,0) as 'ReservedCol14' ")
                        .Append(" FROM SalesOrderMaster WITH(NOLOCK) ")
                        .Append(" LEFT JOIN ")
                        ' This left join repeats the master row once per detail line, so the
                        ' result can hold many rows for one revision.
                        .Append(" SalesOrderDetail WITH(NOLOCK) ON SalesOrderMaster.SoNo = SalesOrderDetail.SoNo AND SalesOrderMaster.TxnNo = SalesOrderDetail.TxnNo ")
                        .Append(" LEFT JOIN  ")
                        .Append(" (SELECT DISTINCT CompanyID,SoNo,COUNT(ShipTo) AS CountShipTo FROM ( ")
                        .Append(" SELECT DISTINCT SalesOrderDetail.CompanyID,SalesOrderDetail.SoNo,SalesOrderDetail.ShipTo ")
                        .Append(" FROM SalesOrderDetail  ")
                        .Append(" WHERE [SalesOrderDetail].[SoNo]=@SoNo )Derived ")
                        .Append(" GROUP BY CompanyID,SoNo ")
                        .Append(")ShipTo ON ShipTo.SoNo = SalesOrderDetail.SoNo AND ShipTo.CompanyID = SalesOrderDetail.CompanyID ")
                        .Append(" WHERE SalesOrderMaster.SoNo = @SoNo AND SalesOrderMaster.TxnNo = " & TxnCriteria.intRevTxnNo & " ")

                    End With
                    ' If() turns a Nothing order number into an empty string, so the parameter
                    ' always has a value.
                    sqlCmd.Parameters.AddWithValue("@SoNo", If(TxnCriteria.strSoNoNo, String.Empty))
            End Select

            sqlCmd.CommandText = sqlBuilder.ToString
            dataAdapter.Fill(objDs, "Master")

            ' Init the Master Row Value
            ' Load Transaction Header
            If objDs.Tables.Count > 0 AndAlso objDs.Tables(0).Rows.Count > 0 Then
                ' Each row overwrites the same fields, so the last non-deleted row wins. The
                ' header columns are the same on every repeated row.
                For Each objDSRow As DataRow In objDs.Tables(0).Rows
                    If objDSRow.RowState <> DataRowState.Deleted Then
                        Result.bMultipleCust = False

                        ' CBool reads the 'True'/'False' text built by the query.
                        Result.bShipToSame = CBool(objDSRow("IsShiptoSame").ToString)
                        Result.dblReservecol11 = GetDouble(objDSRow("ReservedCol11"))
                        Result.dblReservecol12 = GetDouble(objDSRow("ReservedCol12"))
                        Result.dblReservecol13 = GetDouble(objDSRow("ReservedCol13"))
                        Result.dblReservecol14 = GetDouble(objDSRow("ReservedCol14"))


                        ' ReservedCol9 and ReservedCol10 are parsed as dates only when not blank;
                        ' otherwise Result keeps its existing values.
                        If GetString(objDSRow("ReservedCol10")).Trim <> String.Empty Then
                            Result.dtReserveCol10 = DateTime.Parse(GetString(objDSRow("ReservedCol10")))
                        End If
                        If GetString(objDSRow("ReservedCol9")).Trim <> String.Empty Then
                            Result.dtReserveCol9 = DateTime.Parse(GetString(objDSRow("ReservedCol9")))
                        End If
                        Result.dtTxnDate = DateTime.Parse(objDSRow("TxnDate").ToString)
                        Result.dtModDate = DateTime.Parse(objDSRow("ModDate").ToString)
                        Result.intCompanyID = CInt(objDSRow("CompanyID"))
                        Result.strBillTo = GetString(objDSRow("BillTo"))
                        Result.strCurrency = GetString(objDSRow("Currency"))
                        Result.strContact = GetString(objDSRow("Contact"))
                        Result.strCreator = GetString(objDSRow("Creator"))
                        Result.strCustCode = GetString(objDSRow("CustCode"))
                        Result.strCustName = GetString(objDSRow("CustName"))
                        Result.strCustPoNo = GetString(objDSRow("CustPoNo"))
                        Result.strFaxNo = GetString(objDSRow("FaxNo"))
                        Result.strModUser = GetString(objDSRow("ModUser"))
                        Result.strOperationTask = "SO"
                        Result.strPayTerm = GetString(objDSRow("PayTerm"))
                        Result.strRemark = GetString(objDSRow("Remark"))
                        Result.Priority = GetString(objDSRow("Priority"))
                        Result.strReserveCol1 = GetString(objDSRow("ReservedCol1"))
                        Result.strReserveCol2 = GetString(objDSRow("ReservedCol2"))
                        Result.strReserveCol3 = GetString(objDSRow("ReservedCol3"))
                        Result.strReserveCol4 = GetString(objDSRow("ReservedCol4"))
                        Result.strReserveCol5 = GetString(objDSRow("ReservedCol5"))
                        Result.strReserveCol6 = GetString(objDSRow("ReservedCol6"))
                        Result.strReserveCol7 = GetString(objDSRow("ReservedCol7"))
                        Result.strReserveCol8 = GetString(objDSRow("ReservedCol8"))
                        Result.strReserveCol15 = GetString(objDSRow("ReservedCol15"))
                        Result.strRevisionNo = GetString(objDSRow("RevisionNo"))
                        Result.strSalesRep = GetString(objDSRow("SalesRep"))
                        Result.strShipTo = GetString(objDSRow("ShipTo"))
                        ' Status is read by the query but not copied; strStatus is always left
                        ' empty.
                        Result.strStatus = String.Empty
                        Result.strTelNo = GetString(objDSRow("TelNo"))
                    End If
                Next
            End If

        Catch ex As SqlClient.SqlException
            ' On a SQL error the message is shown and Result is returned with whatever fields were
            ' set before the error.
            MsgBox(ex.Message)
        End Try
        Return Result

    End Function
End Class

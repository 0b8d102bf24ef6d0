' Runs automatic picking for sales orders against a shared connection, mobjDB.
' AutoPickingStockProposed asks clsOUT for stock proposals and inserts them under their order
' lines, returning a new allocation set. AutoPickingEnoughStockToTake checks that allocation
' before anything is written. AutoPickingSaveAndLock writes an RS master, one revision, detail
' rows from dsAlloc and one SO-to-RS relation per order number, and stores the saved master in
' MasterInfo. AutoPickingConfirmTxn reads MasterInfo, so it has to run after a successful save;
' each method returns False and sets strError at its first failing step.
Partial Public Class clsNewSalesPicking
	''' <summary>
	''' Every save and update below gets its connection from here.
	''' </summary>
	Private mobjDB As DBsetting
	Private mobjMasterTable As SalesPickingMasterTable
	''' <summary>
	''' Replaced with a fresh SO-to-RS relation for each order number just before SaveSalesRelations
	''' is called in AutoPickingSaveAndLock.
	''' </summary>
	Private mobjSalesRelationInfo As SalesModuleConvertToInfo

#Region "Auto Picking Temp Code"

    ''' <summary>
    ''' Saves in a fixed order: master, revision, revision details, relations. Each later step uses
    ''' a value from an earlier one: the details take the master's intRevTxnNo, and the revision
    ''' rows come from the order list. It stops at the first failed save and reports that step in
    ''' strError; saves that already succeeded are not undone here.
    ''' </summary>
    Public Function AutoPickingSaveAndLock(ByRef _info As AutoPickingResult) As Boolean
        ' create new master table
        Dim objMastertable As clsNewSalesPicking.SalesPickingMasterTable
        objMastertable = New clsNewSalesPicking.SalesPickingMasterTable
        ' The master is built with type RS and revision -1. The copy read back from
        ' pSalesPickingTable after SaveMaster is what the detail rows take intRevTxnNo from.
        objMastertable.strTxnNo = "RS"
        objMastertable.intCompanyID = _info.GetAutoPickInfo.intCompanyID
        objMastertable.intRevTxnNo = -1
        ' SaveMaster takes no table argument; it works on pSalesPickingTable, so the new master
        ' must be assigned here first.
        pSalesPickingTable = objMastertable
        If SaveMaster(mobjDB.DBConnection) = False Then
            _info.strError = "Save picking failed"
            Return False
        Else
            ' Kept on the result so that AutoPickingConfirmTxn can find the transaction number and
            ' revision later.
            _info.MasterInfo = pSalesPickingTable
            objMastertable = pSalesPickingTable
        End If
        ' Empties the revision list so that only the revision added below is saved.
        ClearMasterRev()

        ' Save sales Picking Revision
        Dim strArray() As String
        Dim strSoNo As String

        strSoNo = _info.GetAutoPickInfo.strSoNO
        ' strSoNO is a comma-separated list, for example "SO1,SO2", and arrSoNO maps each number
        ' to its revision number.
        strArray = strSoNo.Split(","c)

        Dim infGetTxnCriteria As clsNewSalesOrder.GetTxnCriteria
        For i As Integer = 0 To strArray.Length - 1
            infGetTxnCriteria = New clsNewSalesOrder.GetTxnCriteria
            infGetTxnCriteria.strSoNoNo = strArray(i).ToString
            infGetTxnCriteria.strType = "SO"
            infGetTxnCriteria.intRevTxnNo = CInt(_info.GetAutoPickInfo.arrSoNO(strArray(i).ToString))
            AddMasterRev(GetTransactionMasterFromSalesOrder(infGetTxnCriteria))
            ' The loop ends after its first pass, so only the first order number, SO1 in the
            ' example, is added as a revision.
            Exit For
        Next

        If Me.SaveMasterRev(mobjDB.DBConnection) = False Then
            _info.strError = "Save picking Revision Failed"
            Return False
        End If

        ' Empties the detail list so that only rows from the current dsAlloc are saved.
        ClearRevDetail()

        ' Takes rows from the first table of dsAlloc and skips deleted rows, which can no longer
        ' be read normally.
        For Each objRow As DataRow In _info.dsAlloc.Tables(0).Rows
            If objRow.RowState = DataRowState.Deleted Then Continue For
            Dim objSalesPickingRevRelDetailTable As SalesPickingRevRelDetailTable
            objSalesPickingRevRelDetailTable = New clsNewSalesPicking.SalesPickingRevRelDetailTable
            ' A row with a non-blank _STKOutHeaderQtyIDXNumericType is an order-quantity line. It
            ' keeps the order number, item, quantity and UOM, and leaves the stock fields empty or
            ' zero. Any other row is a proposed stock line, filled in the Else branch.
            If GetString(objRow("_STKOutHeaderQtyIDXNumericType")).Trim <> String.Empty Then
                objSalesPickingRevRelDetailTable.intIDX = CInt(objRow("_STKOutHeaderQtyIDXNumericType").ToString())
                objSalesPickingRevRelDetailTable.intRevTxnNo = objMastertable.intRevTxnNo
                objSalesPickingRevRelDetailTable.strSONO = GetString(objRow("_STKOutHeaderOrderNo"))
                objSalesPickingRevRelDetailTable.strItemCode = GetString(objRow("_STKOutHeaderItemCode"))
                objSalesPickingRevRelDetailTable.dlbQty = GetDouble(objRow("_STKOutHeaderQuantity"))
                objSalesPickingRevRelDetailTable.strUOM = GetString(objRow("_STKOutHeaderQuantityUOMCode"))
                objSalesPickingRevRelDetailTable.strReserveCol1 = GetString(objRow("_AutoPickingRevHeaderCol1"))
                objSalesPickingRevRelDetailTable.strReserveCol2 = GetString(objRow("_AutoPickingRevHeaderCol2"))
                objSalesPickingRevRelDetailTable.strReserveCol3 = GetString(objRow("_AutoPickingRevHeaderCol3"))
                objSalesPickingRevRelDetailTable.strReserveCol4 = GetString(objRow("_AutoPickingRevHeaderCol4"))
                objSalesPickingRevRelDetailTable.strReserveCol5 = GetString(objRow("_AutoPickingRevHeaderCol5"))
                objSalesPickingRevRelDetailTable.strReserveCol6 = GetString(objRow("_AutoPickingRevHeaderCol6"))
                objSalesPickingRevRelDetailTable.dtReserveCol7 = GetDateTime(objRow("_AutoPickingRevHeaderCol7"))
                objSalesPickingRevRelDetailTable.dtReserveCol8 = GetDateTime(objRow("_AutoPickingRevHeaderCol8"))
                objSalesPickingRevRelDetailTable.bReserveCol9 = GetBoolean(objRow("_AutoPickingRevHeaderCol9"))
                objSalesPickingRevRelDetailTable.bReserveCol10 = GetBoolean(objRow("_AutoPickingRevHeaderCol10"))
                objSalesPickingRevRelDetailTable.intCompanyID = mobjEnterprise.intCompanyID
                objSalesPickingRevRelDetailTable.strLctCode = String.Empty
                objSalesPickingRevRelDetailTable.strBatchNo = String.Empty
                objSalesPickingRevRelDetailTable.strLotNo = String.Empty
                objSalesPickingRevRelDetailTable.strReleaseBy = String.Empty
                objSalesPickingRevRelDetailTable.strSerialNo = String.Empty
                objSalesPickingRevRelDetailTable.dbActualQty = 0
                objSalesPickingRevRelDetailTable.dbReserveQty = 0
                objSalesPickingRevRelDetailTable.strStockPack = String.Empty
                objSalesPickingRevRelDetailTable.strStockUOM = String.Empty
                objSalesPickingRevRelDetailTable.strStockPack = String.Empty
                objSalesPickingRevRelDetailTable.strStockItemCode = String.Empty
            Else
                ' A stock line is keyed by its own stock IDX. It carries location, batch, lot,
                ' serial and stock item, and is released by the logged-in user.
                objSalesPickingRevRelDetailTable.intIDX = CInt(objRow("_StockHeaderIDX").ToString())
                objSalesPickingRevRelDetailTable.intRevTxnNo = objMastertable.intRevTxnNo
                objSalesPickingRevRelDetailTable.strSONO = String.Empty
                objSalesPickingRevRelDetailTable.strItemCode = String.Empty
                objSalesPickingRevRelDetailTable.dlbQty = 0
                objSalesPickingRevRelDetailTable.strUOM = String.Empty
                objSalesPickingRevRelDetailTable.strReserveCol1 = GetString(objRow("_AutoPickingRevHeaderCol1"))
                objSalesPickingRevRelDetailTable.strReserveCol2 = GetString(objRow("_AutoPickingRevHeaderCol2"))
                objSalesPickingRevRelDetailTable.strReserveCol3 = GetString(objRow("_AutoPickingRevHeaderCol3"))
                objSalesPickingRevRelDetailTable.strReserveCol4 = GetString(objRow("_AutoPickingRevHeaderCol4"))
                objSalesPickingRevRelDetailTable.strReserveCol5 = GetString(objRow("_AutoPickingRevHeaderCol5"))
                objSalesPickingRevRelDetailTable.strReserveCol6 = GetString(objRow("_AutoPickingRevHeaderCol6"))
                objSalesPickingRevRelDetailTable.dtReserveCol7 = GetDateTime(objRow("_AutoPickingRevHeaderCol7"))
                objSalesPickingRevRelDetailTable.dtReserveCol8 = GetDateTime(objRow("_AutoPickingRevHeaderCol8"))
                objSalesPickingRevRelDetailTable.bReserveCol9 = GetBoolean(objRow("_AutoPickingRevHeaderCol9"))
                objSalesPickingRevRelDetailTable.bReserveCol10 = GetBoolean(objRow("_AutoPickingRevHeaderCol10"))
                objSalesPickingRevRelDetailTable.intCompanyID = mobjEnterprise.intCompanyID
                objSalesPickingRevRelDetailTable.strLctCode = GetString(objRow("_StockHeaderLocationCode"))
                objSalesPickingRevRelDetailTable.strBatchNo = GetString(objRow("_StockHeaderBatchNo"))
                objSalesPickingRevRelDetailTable.strLotNo = GetString(objRow("_StockHeaderLotNo"))
                objSalesPickingRevRelDetailTable.strReleaseBy = mobjEnterprise.EnterpriseLogin.UserID
                objSalesPickingRevRelDetailTable.strSerialNo = GetString(objRow("_StockHeaderSerialNo"))
                objSalesPickingRevRelDetailTable.dbActualQty = 0
                objSalesPickingRevRelDetailTable.strStockItemCode = GetString(objRow("_StockHeaderItemCode"))

                ' When the quantity text is blank, the reserve quantity is 0 and both balance
                ' fields keep their defaults. Otherwise both balances take the stock row's
                ' outstanding value.
                If GetString(objRow("_StockHeaderQty")).Trim() <> String.Empty Then
                    objSalesPickingRevRelDetailTable.dbReserveQty = GetDouble(objRow("_StockHeaderQty"))
                    objSalesPickingRevRelDetailTable.dbBalToInvoice = GetDouble(objRow("_StockHeaderOutstanding"))
                    objSalesPickingRevRelDetailTable.dbBalToDel = GetDouble(objRow("_StockHeaderOutstanding"))
                Else
                    objSalesPickingRevRelDetailTable.dbReserveQty = 0
                End If
                ' Dates are stored as text in the row and parsed here; blank dates leave the field
                ' unset. Text that Date.Parse cannot read throws instead of returning False.
                If GetString(objRow("_StockHeaderExpiryDate")).Trim() <> String.Empty Then
                    objSalesPickingRevRelDetailTable.dtExpiryDate = Date.Parse(GetString(objRow("_StockHeaderExpiryDate")))
                End If
                If GetString(objRow("_StockHeaderProduceDate")).Trim() <> String.Empty Then
                    objSalesPickingRevRelDetailTable.dtProduceDate = Date.Parse(GetString(objRow("_StockHeaderProduceDate")))
                End If
                objSalesPickingRevRelDetailTable.strStockUOM = GetString(objRow("_StockHeaderBaseUOM"))
                objSalesPickingRevRelDetailTable.strStockPack = GetString(objRow("_StockHeaderBasePackage"))
            End If
            AddRevDetail(objSalesPickingRevRelDetailTable)
        Next
        If SaveRevRelDetail(mobjDB.DBConnection) = False Then
            _info.strError = "Save Revision Detail Failed."
            Return False
        End If

        ' Save sales Order Relation
        Dim strSoNoRel As String
        Dim strArrayNoRel() As String
        Dim objSalesRelationInfo As SalesModuleConvertToInfo

        ' Unlike the revision step, this loop covers every order number: "SO1,SO2" gives two
        ' relations, each from SO at its arrSoNO revision to RS.
        strSoNoRel = _info.GetAutoPickInfo.strSoNO
        strArrayNoRel = strSoNoRel.Split(","c)

        For i As Integer = 0 To strArrayNoRel.Length - 1
            objSalesRelationInfo = New SalesModuleConvertToInfo
            objSalesRelationInfo.StrSONO = strArrayNoRel(i)
            objSalesRelationInfo.FromTxnNo = strArrayNoRel(i)
            objSalesRelationInfo.FromRevNo = CInt(_info.GetAutoPickInfo.arrSoNO(strArrayNoRel(i).ToString))
            objSalesRelationInfo.FromType = "SO"
            objSalesRelationInfo.ToType = "RS"
            mobjSalesRelationInfo = objSalesRelationInfo
            ' A failed relation save stops the loop, so later order numbers get no relation.
            If SaveSalesRelations(mobjDB.DBConnection) = False Then
                _info.strError = "Save Relation Faile."
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Auto Picking Stock Proposed
    ''' </summary>
    Public Function AutoPickingStockProposed(ByRef _Info As AutoPickingResult) As DataSet

        ' Flattens the rows of every table in dsTotalDetails into one five-column list, which is
        ' the allocation list the proposal query reads.
        Dim dtTotalDetails As New DataTable

        dtTotalDetails.Columns.Add("_StockHeaderItemCode", GetType(String))
        dtTotalDetails.Columns.Add("_StockHeaderOrderNo", GetType(String))
        dtTotalDetails.Columns.Add("_RevDetailORGIDX", GetType(String))
        dtTotalDetails.Columns.Add("_STKOutHeaderQtyIDXNumericType", GetType(String))
        dtTotalDetails.Columns.Add("_StockHeaderQty", GetType(Double))

        Dim objRow As DataRow
        Dim objNewRow As DataRow

        For Each dt As DataTable In _Info.dsTotalDetails.Tables
            For Each drow As DataRow In dt.Rows
                objNewRow = dtTotalDetails.NewRow()
                objNewRow(0) = drow("_StockHeaderItemCode").ToString()
                objNewRow(1) = drow("_StockHeaderOrderNo").ToString()
                objNewRow(2) = drow("_RevDetailORGIDX").ToString()
                objNewRow(3) = drow("_STKOutHeaderQtyIDXNumericType").ToString()
                ' The quantity is copied as text into a Double column, so the DataRow converts it
                ' when it is assigned.
                objNewRow.Item(4) = drow.Item("_StockHeaderQty").ToString()
                dtTotalDetails.Rows.Add(objNewRow)
            Next
        Next
        ' Query Get Unit Available location.
        Dim srcParams As New SearchOutParamsWrapper
        Dim mobjNS As New clsOUT

        srcParams.DecimalPlace = mobjEnterprise.DecimalPlace
        srcParams.CompanyID = mobjEnterprise.intCompanyID
        srcParams.dtAllocationList = dtTotalDetails.Copy()
        ' Asks for picking-list results with quantities converted, and leaves out stock that is
        ' not available.
        srcParams.GetAllStockInfo = ReturnStockResultList.ForPickingListWithConvertQty
        srcParams.PickStockBaseOnOrderNoFirst = mobjEnterprise.PickStockBaseOnOrderNoFirst
        srcParams.ExcludedNonAvailableStock = True

        Dim objLocation As DataSet = New DataSet
        objLocation = mobjNS.ProposedLocationAndSerialNo(srcParams, mobjEnterprise.mobjEnterpriseLogin)

        ' A Nothing result and a first table with no rows are reported as different errors.
        If objLocation Is Nothing Then
            _Info.strError = "Stock Proposed Fail."
            Return New DataSet
        End If
        If objLocation.Tables.Count > 0 Then
            If objLocation.Tables(0).Rows.Count = 0 Then
                _Info.strError = "Can’t Picking Stock Not Found!"
                Return New DataSet
            End If
        End If

        Dim objRowArr() As DataRow
        ' Works only on copies. Proposals are inserted into dtAlloc while the loop walks the
        ' unchanged first table of dsTotalDetail, so the loop's row positions do not move as rows
        ' are added.
        Dim dsTotalDetail As DataSet = _Info.dsTotalDetails.Copy
        Dim dtAlloc As New DataTable
        Dim objInsertRow As DataRow
        Dim objCount As Integer = 0
        Dim introwapper As Integer = 0
        dtAlloc = dsTotalDetail.Tables(0).Copy()

        ' The existing comment's formula keeps each new row right after its source row and any
        ' proposals already placed there. If source row 0 receives two rows at 1 and 2, source row
        ' 1 is now at index 3, and its first proposal goes to 1 + 2 + 1 = 4.
        For Each objRow In dsTotalDetail.Tables(0).Rows
            ' Only rows with a blank _GridDataID get proposals; other rows are copied unchanged
            ' but still count as a position.
            If objRow.RowState <> DataRowState.Deleted AndAlso objRow("_GridDataID").ToString().Trim = String.Empty Then
                ' Proposals match on item code only. fndCheckApostrophe prepares the code so that
                ' a quote inside it does not break the filter text.
                objRowArr = objLocation.Tables(0).Select("_StockHeaderItemCode = '" + mobjEnterprise.fndCheckApostrophe(objRow("_StockHeaderItemCode").ToString) + "'")
                If objRowArr.Length > 0 Then
                    objInsertRow = Nothing
                    For Each objRowTemp As DataRow In objRowArr
                        If objRow.RowState = DataRowState.Deleted Then Continue For
                        objInsertRow = dtAlloc.NewRow()
                        ReturnCorrectRowForInsertIntoSalesPickingDetail(objInsertRow, objRowTemp, False)

                        ' A proposal is skipped when dtAlloc already holds a row with the same
                        ' item and batch. A batch placed under one order row is therefore not
                        ' offered again to a later row for the same item.
                        Dim drSelectNewItemRows() As DataRow = dtAlloc.Select("_StockHeaderItemCode='" + mobjEnterprise.fndCheckApostrophe(objInsertRow("_StockHeaderItemCode").ToString) + "' And _StockHeaderBatchNo= '" + mobjEnterprise.fndCheckApostrophe(objInsertRow("_StockHeaderBatchNo").ToString) + "'")

                        If drSelectNewItemRows.Length = 0 Then
                            ' objCount is the source row index, and introwapper counts inserted
                            ' rows. For source row 0 the first proposal goes to index 1
                            ' and the next to 2. An index past the end appends the row.
                            dtAlloc.Rows.InsertAt(objInsertRow, objCount + introwapper + 1)
                            introwapper += 1
                        End If
                    Next
                End If
            End If
            objCount += 1
        Next
        ' The returned set holds only the merged table. Any other tables from dsTotalDetails are
        ' dropped.
        dsTotalDetail.Tables.Clear()
        dsTotalDetail.Tables.Add(dtAlloc)
        Return dsTotalDetail
    End Function
    ''' <summary>
    ''' to update Picking TxnTable
    ''' </summary>
    Public Function AutoPickingConfirmTxn(ByRef _info As AutoPickingResult) As Boolean
        Dim objConfirmInfo As New ConfirmInfo
        objConfirmInfo.intCompanyID = _info.GetAutoPickInfo.intCompanyID
        ' MasterInfo is set only by a successful AutoPickingSaveAndLock.
        objConfirmInfo.intRevTxnNo = _info.MasterInfo.intRevTxnNo
        objConfirmInfo.strTxnNo = _info.MasterInfo.strTxnNo
        objConfirmInfo.strOperationTask = "00000"
        objConfirmInfo.strType = "RS"
        objConfirmInfo.UserID = mobjEnterprise.EnterpriseLogin.UserID

        If Me.UpdatePickingTxnTable(objConfirmInfo, mobjDB.DBConnection) = False Then
            _info.strError = "Update Picking Txn Table Fail in  AutoPickingConfirmTxn()."
            Return False
        End If

        If Me.UpdatePickingToSales(objConfirmInfo, mobjDB.DBConnection) = False Then
            _info.strError = "Update Picking To Sales  Table Fail in  AutoPickingConfirmTxn()."
            Return False
        End If

        If Me.UpdatePickStockToSrMovement(objConfirmInfo, mobjDB.DBConnection) = False Then
            _info.strError = "Update Picking  To Sales Movememnt table faile in AutoPickingConfirmTxn()."
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Returns False when no order-quantity line exists, or when any blank-_GridDataID row's summed
    ''' quantity would over-retrieve its sales order. Otherwise it returns True.
    ''' </summary>
    Public Function AutoPickingEnoughStockToTake(ByRef _info As AutoPickingResult) As Boolean

        Dim objrowCollection() As DataRow
        ' Rows with a non-blank _STKOutHeaderQtyIDXNumericType are the order-quantity lines;
        ' without any, nothing can be picked.
        objrowCollection = _info.dsAlloc.Tables(0).Select("_STKOutHeaderQtyIDXNumericType <> ''")

        If objrowCollection.Length = 0 Then
            _info.strError = "Not enough stock to take the order."
            Return False
        Else
            Dim objallocateQtyRowCollection() As DataRow
            Dim objobjAmt As Double
            Dim objData As Object
            Dim objrowEachItemCode As DataRow
            objallocateQtyRowCollection = _info.dsAlloc.Tables(0).Select("_GridDataID = ''")

            If objallocateQtyRowCollection.Length > 0 Then
                For Each objrowEachItemCode In objallocateQtyRowCollection
                    ' Sums _StockHeaderQty over rows with the same item and the same order-line
                    ' IDX. For item A with IDX 5 and rows of 3 and 4, the sum is 7. When nothing
                    ' matches, Compute returns DBNull and the amount stays 0.
                    objData = _info.dsAlloc.Tables(0).Compute("Sum(_StockHeaderQty)", "_StockHeaderItemCode = '" + mobjEnterprise.fndCheckApostrophe(objrowEachItemCode("_StockHeaderItemCode").ToString()) + "' And _STKOutHeaderQtyIDXNumericType = '" + mobjEnterprise.fndCheckApostrophe(objrowEachItemCode("_STKOutHeaderQtyIDXNumericType").ToString) + "'")
                    objobjAmt = 0
                    If Not objData Is Nothing AndAlso Not Convert.IsDBNull(objData) Then
                        objobjAmt = CDbl(objData)
                    End If
                    ' The order number comes from _STKOutHeaderOrderNo. A True answer from
                    ' IsSalesOrderOverRetrieve fails the whole check at that row.
                    If Me.IsSalesOrderOverRetrieve(mobjEnterprise.mobjEnterpriseLogin, mobjEnterprise.intCompanyID, objrowEachItemCode("_STKOutHeaderOrderNo").ToString(), objobjAmt, objrowEachItemCode("_StockHeaderItemCode").ToString()) Then
                        _info.strError = "Number of base quantity is over retrieve Picking qty."
                        Return False
                    End If
                Next
            End If
        End If
        Return True
    End Function
#End Region


End Class

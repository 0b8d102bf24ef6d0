' Turns the picking-list form's state into revision records and handles a few header editors.
' ContructValueForRevDetail copies one grid row into a revision detail record, and
' ConstructValueForMasterRev copies the header controls into the revision master record. Both take
' their target ByRef, only assign fields, and read shared form state such as the grid gv,
' mlRevTxnNo, gCompanyID and gCurrentUser. The caller decides when to call them and what to do
' with the filled records. ShowAdvancedSearch feeds the search dialog's result back into the
' sales-order search. Three ProcessNewValue handlers let the salesperson, pick-by and priority
' lookups accept typed text by appending a row to their in-memory DataTable.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Chronos.EStockCard.Base



Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Functions"
    ''' <summary>
    ''' Fills the detail record from grid row RowNumber. ItemType is set to the normal-item constant
    ''' for every row. A row with a blank line type takes the sales-order item fields and has its
    ''' stock-side fields blanked. Any other row takes the stock-side fields (location, batch, lot,
    ''' serial, stock code) and has its item fields blanked. Fields that a branch does not assign
    ''' keep whatever value the record already held.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewSalesPicking.SalesPickingRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)
        _detailRow.ItemType = PickingListDetailRecordNormalItem

        ' The cell must hold a value or DBNull. DBNull.ToString gives an empty string, so an unset
        ' line type selects the item branch.
        If gv.GetRowCellValue(RowNumber, colLineType).ToString.Trim = String.Empty Then
            _detailRow.intIDX = gv.GetRowCellValue(RowNumber, colSeq).ToString
            _detailRow.intRevTxnNo = mlRevTxnNo
            _detailRow.strSONO = gv.GetRowCellValue(RowNumber, colSoNo).ToString
            _detailRow.strItemCode = gv.GetRowCellValue(RowNumber, colItemCode).ToString
            _detailRow.strItemDesc = GetString(gv.GetRowCellValue(RowNumber, colItemDescription))
            _detailRow.dlbQty = GetDouble(gv.GetRowCellValue(RowNumber, colPickedQty).ToString)
            _detailRow.strUOM = gv.GetRowCellValue(RowNumber, colUom).ToString

            _detailRow.Ratio = GetDouble(gv.GetRowCellValue(RowNumber, clmRevRatio))
            _detailRow.strReserveCol1 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol1))
            _detailRow.strReserveCol2 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol2))
            _detailRow.strReserveCol3 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol3))
            _detailRow.strReserveCol4 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol4))
            _detailRow.strReserveCol5 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol5))
            _detailRow.strReserveCol6 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol6))
            _detailRow.dtReserveCol7 = GetDateTime(gv.GetRowCellValue(RowNumber, clmRevReserveCol7))
            _detailRow.dtReserveCol8 = GetDateTime(gv.GetRowCellValue(RowNumber, clmRevReserveCol8))
            _detailRow.bReserveCol9 = GetBoolean(gv.GetRowCellValue(RowNumber, clmRevReserveCol9))
            _detailRow.bReserveCol10 = GetBoolean(gv.GetRowCellValue(RowNumber, clmRevReserveCol10))
            _detailRow.MoreDesc = GetString(gv.GetRowCellValue(RowNumber, clmRevMoreDesc))
            _detailRow.intCompanyID = gCompanyID
            ' Both quantities come from the helper for this same row, so the total pick quantity
            ' and the reserve quantity start out equal.
            _detailRow.dbTotalPickQty = GetPickingQtyForRowWhereSerialIsEmpty(RowNumber)

            _detailRow.dbReserveQty = GetPickingQtyForRowWhereSerialIsEmpty(RowNumber)


            ' Item rows carry no location, batch, lot, work order, serial or stock packing. These
            ' are set to empty or zero so no stale stock data from a reused record leaks in.
            _detailRow.strLctCode = String.Empty
            _detailRow.strBatchNo = String.Empty
            _detailRow.strLotNo = String.Empty
            _detailRow.strWoNo = String.Empty
            _detailRow.strReleaseBy = String.Empty
            _detailRow.strSerialNo = String.Empty
            _detailRow.dbActualQty = 0
            _detailRow.dbReserveQty = 0
            _detailRow.strStockPack = String.Empty
            _detailRow.strStockUOM = String.Empty
            _detailRow.strStockPack = String.Empty
            _detailRow.strStockItemCode = String.Empty

        Else
            ' Stock-side rows take the sales-order number from the header text box rather than
            ' from the grid cell. The item code, description, quantity and UOM are cleared.
            _detailRow.intIDX = gv.GetRowCellValue(RowNumber, colSeq).ToString
            _detailRow.intRevTxnNo = mlRevTxnNo
            _detailRow.strSONO = txtSoNo.Text.Trim
            _detailRow.strItemCode = String.Empty
            _detailRow.strItemDesc = String.Empty
            _detailRow.dlbQty = 0
            _detailRow.strUOM = String.Empty

            _detailRow.Ratio = GetDouble(gv.GetRowCellValue(RowNumber, clmRevRatio))
            _detailRow.strReserveCol1 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol1))
            _detailRow.strReserveCol2 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol2))
            _detailRow.strReserveCol3 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol3))
            _detailRow.strReserveCol4 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol4))
            _detailRow.strReserveCol5 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol5))
            _detailRow.strReserveCol6 = GetString(gv.GetRowCellValue(RowNumber, clmRevReserveCol6))
            _detailRow.dtReserveCol7 = GetDateTime(gv.GetRowCellValue(RowNumber, clmRevReserveCol7))
            _detailRow.dtReserveCol8 = GetDateTime(gv.GetRowCellValue(RowNumber, clmRevReserveCol8))
            _detailRow.bReserveCol9 = GetBoolean(gv.GetRowCellValue(RowNumber, clmRevReserveCol9))
            _detailRow.bReserveCol10 = GetBoolean(gv.GetRowCellValue(RowNumber, clmRevReserveCol10))

            _detailRow.MoreDesc = GetString(gv.GetRowCellValue(RowNumber, clmRevMoreDesc))
            _detailRow.intCompanyID = gCompanyID
            _detailRow.strLctCode = gv.GetRowCellValue(RowNumber, colLctCode).ToString
            _detailRow.strBatchNo = gv.GetRowCellValue(RowNumber, colBatchNo).ToString
            _detailRow.strLotNo = gv.GetRowCellValue(RowNumber, colLotNo).ToString
            ' Release-by is stamped with the logged-in user at the time the record is built, not
            ' read from the grid.
            _detailRow.strReleaseBy = gCurrentUser.UserID
            _detailRow.strSerialNo = gv.GetRowCellValue(RowNumber, colSerialNO).ToString
            _detailRow.strWoNo = GetString(gv.GetRowCellValue(RowNumber, colWoNo))
            _detailRow.dbActualQty = 0
            _detailRow.strStockItemCode = gv.GetRowCellValue(RowNumber, colStockCode).ToString

            ' Only rows with a serial number carry a reserve quantity and the two balance figures.
            ' A row without a serial gets a reserve of 0, and its balance fields are left as they
            ' were on the record.
            If Not gv.GetRowCellValue(RowNumber, colSerialNO).ToString = String.Empty Then
                _detailRow.dbReserveQty = GetDouble(gv.GetRowCellValue(RowNumber, clmActualQty).ToString)
                _detailRow.dbBalToInvoice = GetDouble(gv.GetRowCellValue(RowNumber, clmBalanceToInvoice).ToString)
                _detailRow.dbBalToDel = GetDouble(gv.GetRowCellValue(RowNumber, clmBalanceToDelivery).ToString)
            Else
                _detailRow.dbReserveQty = 0
            End If
            ' Dates are parsed from the cell's string form using the current culture. A blank cell
            ' leaves the record's date unchanged, while a string in another format makes
            ' Date.Parse throw a FormatException.
            If Not gv.GetRowCellValue(RowNumber, colExpiryDate).ToString = String.Empty Then
                _detailRow.dtExpiryDate = Date.Parse(gv.GetRowCellValue(RowNumber, colExpiryDate).ToString)
            End If
            If Not gv.GetRowCellValue(RowNumber, clmProduceDate).ToString = String.Empty Then
                _detailRow.dtProduceDate = Date.Parse(gv.GetRowCellValue(RowNumber, clmProduceDate).ToString)
            End If

            ' Stock UOM is stored trimmed. A whitespace-only cell yields an empty string.
            If Not gv.GetRowCellValue(RowNumber, colStockUOM).ToString.Trim = String.Empty Then
                _detailRow.strStockUOM = gv.GetRowCellValue(RowNumber, colStockUOM).ToString.Trim
            Else
                _detailRow.strStockUOM = String.Empty
            End If
            _detailRow.strStockPack = gv.GetRowCellValue(RowNumber, colStockPackUnit).ToString
        End If
     

    End Sub

    ''' <summary>
    ''' Fills the master revision record from the header controls. Blank lookups become empty
    ''' strings, a missing currency falls back to gHomeCurrency, and a missing salesperson falls
    ''' back to strAdmin. The revision number defaults to "0", and the record is stamped with the
    ''' current user and the current time.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewSalesPicking.SalesPickingRevRelTable)
        ' EditValue is checked for Nothing before ToString is called, and a whitespace-only value
        ' also counts as no customer. The customer name is taken from the editor's display text,
        ' not from its value.
        If Not (glkCustomer.EditValue Is Nothing) AndAlso Not glkCustomer.EditValue.ToString.Trim = String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        If Not (glkOperationTask.EditValue Is Nothing) AndAlso Not glkOperationTask.EditValue.ToString.Trim = String.Empty Then
            _MasterRevInFo.strOperationTask = glkOperationTask.EditValue.ToString
        Else
            _MasterRevInFo.strOperationTask = String.Empty
        End If


        _MasterRevInFo.PickBy = GetString(glkPickBy.EditValue)
        ' This record is always marked single-customer.
        _MasterRevInFo.bMultipleCust = False


        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim

        _MasterRevInFo.strBillTo = MemoBillto.Text.Trim
        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim
        _MasterRevInFo.Priority = GetString(glkPriority.EditValue)

        ' Only Nothing is tested here. An empty EditValue still ends up as an empty string after
        ' Trim.
        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim

        End If

        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = gHomeCurrency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If

        ' Ship-to source priority: the first row of the first table in ShipToDataSet wins. Without
        ' such a row, the bill-to text is used when the same-as-billing box is checked; otherwise
        ' the ship-to is empty.
        If Not ShipToDataSet Is Nothing AndAlso ShipToDataSet.Tables.Count > 0 AndAlso ShipToDataSet.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = ShipToDataSet.Tables(0).Rows(0).Item(clmShipAddress).ToString
        Else
            If Me.ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBillto.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If

        If glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = strAdmin
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If

        ' The same-as-billing flag follows the same source order. A DBNull flag in the ship-to row
        ' falls back to the checkbox.
        If Not ShipToDataSet Is Nothing AndAlso ShipToDataSet.Tables.Count > 0 AndAlso ShipToDataSet.Tables(0).Rows.Count > 0 Then
            If Convert.IsDBNull(ShipToDataSet.Tables(0).Rows(0).Item(colShipToBillToSame)) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = ShipToDataSet.Tables(0).Rows(0).Item(colShipToBillToSame)
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If

        ' mlRevTxnNo = -1 marks a revision not yet saved, so it gets the new status. An existing
        ' revision keeps the status shown in the text box.
        If mlRevTxnNo = -1 Then
            _MasterRevInFo.strStatus = strNewStatus
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If
        ' Joins the chosen transaction day with the current clock time by building a string and
        ' parsing it back. The result is the picked day at the current time, to the precision of
        ' the short time pattern.
        _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = "0"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If


        ' Creator and modifier are both set to the current user on every build, so an existing
        ' revision's creator is overwritten with whoever builds the record.
        _MasterRevInFo.strModUser = gCurrentUser.UserID
        _MasterRevInFo.strCreator = gCurrentUser.UserID
        _MasterRevInFo.dtModDate = Date.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)
        _MasterRevInFo.strRemark = MemoRemark.Text


        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim

        ' A reserve date is assigned only when its editor has a value, otherwise the record's
        ' field is left unchanged. Like the transaction date, it receives the current time of day.
        If GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If
        If GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' Spin values pass through their string form into GetDouble.
        _MasterRevInFo.dblReservecol11 = GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = GetDouble(spnReserveCol14.Value.ToString)


        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = gCompanyID
    End Sub

#End Region

#Region "Sub Routine"

    ''' <summary>
    ''' Seeds the shared AdvancedSearch object with the current sales-order number and customer
    ''' filter, then replaces it with the object the dialog returns. If the dialog was not
    ''' cancelled, its choices are written back to the search editors and the sales-order search
    ''' runs via its click handler, with Nothing as event args.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        AdvancedSearch.SoNo = GetString(txtSearchSoNo.EditValue)
        AdvancedSearch.CustomerCode = GetString(glkSearchCustomer.EditValue)
        AdvancedSearch = XtraFrmAdvancedSearchS.ShowAdvancdSearch(AdvancedSearch)
        If Not AdvancedSearch.Canceled Then
            txtSearchSoNo.Text = AdvancedSearch.SoNo
            glkSearchCustomer.EditValue = AdvancedSearch.CustomerCode
            glSearchBySO_Click(Sender, Nothing)
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Accepts text typed into the salesperson lookup that is not in its list. A new row with only
    ''' the salesperson column set is added to the editor's DataTable, which must be a DataTable or
    ''' TryCast yields Nothing. The row exists only in that in-memory table.
    ''' </summary>
    Private Sub glkSalesInCharge_ProcessNewValue1(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim newCol As System.Data.DataRow
        newCol = TryCast(glkSalesInCharge.Properties.DataSource, System.Data.DataTable).NewRow()
        newCol(clmSalesPerson) = e.DisplayValue.ToString
        TryCast(glkSalesInCharge.Properties.DataSource, System.Data.DataTable).Rows.Add(newCol)
        ' RefreshData makes the popup grid show the added row. Setting e.Handled tells the editor
        ' the new value was processed, so it is kept.
        glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True

    End Sub

    ''' <summary>
    ''' Same pattern for the pick-by lookup: the typed text becomes a new row in the bound
    ''' DataTable, with only the pick-by column filled.
    ''' </summary>
    Private Sub glkPickBy_ProcessNewValue1(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        Dim newCol As System.Data.DataRow
        newCol = TryCast(glkPickBy.Properties.DataSource, System.Data.DataTable).NewRow()
        newCol(clmPickBy) = e.DisplayValue.ToString
        TryCast(glkPickBy.Properties.DataSource, System.Data.DataTable).Rows.Add(newCol)
        glkPickBy.Properties.View.RefreshData()
        e.Handled = True
    End Sub


    ''' <summary>
    ''' Same pattern for the priority lookup: the typed text is appended to its DataTable, the view
    ''' is refreshed, and the value is accepted.
    ''' </summary>
    Private Sub glkPriority_ProcessNewValue1(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)

        Dim newCol As System.Data.DataRow
        newCol = TryCast(glkPriority.Properties.DataSource, System.Data.DataTable).NewRow()
        newCol(clmPriority) = e.DisplayValue.ToString
        TryCast(glkPriority.Properties.DataSource, System.Data.DataTable).Rows.Add(newCol)
        glkPriority.Properties.View.RefreshData()
        e.Handled = True

    End Sub
End Class

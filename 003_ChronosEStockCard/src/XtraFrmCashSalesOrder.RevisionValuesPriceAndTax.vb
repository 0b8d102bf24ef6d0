' Keeps a cash sales order form's lists, revision records, prices and tax in step with what the
' user edits. UpdateBackTOLHSList copies the current order's revision number and status, held in
' strCashNo and intRevTxnNo, into the order lookup and the left-hand transaction grid.
' ConstructValueForMasterRev and ContructValueForRevDetail fill ByRef revision records from the
' form's editors and from grid rows, using a currency ratio the caller supplies. Price scheme
' changes reprice every grid line through UpdatePriceBasedOnPriceScheme, which stores the last
' applied scheme in intOldPriceSchemeID. Tax scheme changes recalculate the net amount through
' UpdateTaxPriceIntoNetAmount.
Option Strict Off

Imports System.Data.SqlClient

Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declarations"
#Region " Public Declaration "

#End Region


#Region " Private Declaration "


#End Region


#Region " Private Methods "
    ''' <summary>
    ''' Writes the current revision number and status back to the two order lists. The glkCashNo
    ''' drop-down row is always refreshed when found. The transaction grid row is kept only while
    ''' the status filter in cboStatus allows it.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()

        ' An unsaved "(New)" order with revision -1 has nothing to show, so the method stops. A
        ' "(New)" order that already has a revision number, such as 5, carries on.
        If strCashNo.Trim = "(New)" Then
            If intRevTxnNo = -1 Then Exit Sub
        End If

        Dim Row As Integer = -1
        Dim newrow As DataRow = Nothing
        ' LocateByValue searches from row 0 and gives an invalid handle when no row matches
        ' strCashNo, so IsValidRowHandle guards the writes below.
        Row = glkCashNo.Properties.View.LocateByValue(0, glkCashNo.Properties.View.Columns(StringResources.Decoder.GetString(3033794)), strCashNo)
        If glkCashNo.Properties.View.IsValidRowHandle(Row) Then
            glkCashNo.Properties.View.SetRowCellValue(Row, StringResources.Decoder.GetString(3033810), intRevTxnNo)
            glkCashNo.Properties.View.SetRowCellValue(Row, StringResources.Decoder.GetString(3033834), txtStatus.Text)
            glkCashNo.Properties.View.RefreshRow(Row)

        End If

        ' A blank filter, or one equal to the current status, means the order belongs in the list,
        ' so its row is updated or added. Otherwise it no longer matches and is removed. For
        ' example, filter "Open" with status "Closed" deletes the row.
        If CType(cboStatus, DevExpress.XtraEditors.TextEdit).Text.Trim = String.Empty Or txtStatus.Text.Equals(CType(cboStatus, DevExpress.XtraEditors.TextEdit).Text) Then
            Row = GridViewTxnList.LocateByValue(0, gcTxnNo, strCashNo)
            If GridViewTxnList.IsValidRowHandle(Row) Then
                GridViewTxnList.SetRowCellValue(Row, StringResources.Decoder.GetString(3033850), intRevTxnNo)
                GridViewTxnList.SetRowCellValue(Row, StringResources.Decoder.GetString(3033874), txtStatus.Text)

                GridViewTxnList.RefreshRow(Row)
            Else
                ' No matching row exists yet, so one is added to ds.Tables(0). It holds the
                ' transaction number, order number, status, today's date and revision number.
                newrow = ds.Tables(0).NewRow
                newrow(StringResources.Decoder.GetString(3033890)) = txtTxnNo.Text
                newrow(StringResources.Decoder.GetString(3033904)) = strCashNo
                newrow(StringResources.Decoder.GetString(3033920)) = txtStatus.Text
                newrow(StringResources.Decoder.GetString(3033936)) = Today()
                newrow(StringResources.Decoder.GetString(3033964)) = intRevTxnNo
                ds.Tables(0).Rows.Add(newrow)
            End If
        Else
            Row = GridViewTxnList.LocateByValue(0, gcTxnNo, strCashNo)
            If GridViewTxnList.IsValidRowHandle(Row) Then
                GridViewTxnList.DeleteRow(Row)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' CreateLHSGridTableStyle runs only while gcTxnList has no data source, after the row
        ' changes above.
        If gcTxnList.DataSource Is Nothing Then
            CreateLHSGridTableStyle()
        End If

    End Sub

    ''' <summary>
    ''' Copies one grid row, given by its row handle, into the ByRef detail record. Each numeric
    ''' cell is read only when its text is non-empty, so an empty cell leaves that field as it was.
    ''' CurrRatio converts the line total to local currency: a cell of 100 with ratio 3.2 gives
    ''' dblLocalLineTotal 320.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsNewCashSalesOrder.CashSalesOrderRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)
        _detailRow.intRevTxnNo = intRevTxnNo
        _detailRow.strItemCode = gv.GetRowCellValue(RowNumber, gcItem).ToString
        _detailRow.dlbQty = Common.GetDouble(gv.GetRowCellValue(RowNumber, gcQty).ToString)
        _detailRow.strUOM = gv.GetRowCellValue(RowNumber, gcItemUOM).ToString

        If gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3033988)).ToString <> String.Empty Then _detailRow.dblDiscount = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034008)).ToString)
        If gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034028)).ToString <> String.Empty Then _detailRow.dblItemPrice = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034052)).ToString)
        If gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034076)).ToString <> String.Empty Then _detailRow.dblLineTotal = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034100)).ToString)


        ' glkCurrency must hold a value here, because calling ToString on a Nothing EditValue
        ' throws. ConstructValueForMasterRev, unlike this method, falls back to the local
        ' currency.
        _detailRow.strFromCurr = glkCurrency.EditValue.ToString.Trim
        _detailRow.strToCurr = gStrConfigLocalCurrency
        _detailRow.dblCurrRatio = CurrRatio

        If gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034124)).ToString <> String.Empty Then _detailRow.dblLocalLineTotal = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034148)).ToString) * CurrRatio

        If gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034172)).ToString <> String.Empty Then _detailRow.dblReserveCol1 = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034200)).ToString)
        If gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034228)).ToString <> String.Empty Then _detailRow.dblReserveCol2 = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034256)).ToString)


        _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034284)).ToString
        _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034312)).ToString
        _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034340)).ToString

        _detailRow.IntCompanyID = gCompany.ID
        _detailRow.TaxScheme = Common.GetString(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034368)))

        _detailRow.TaxAmount = Common.GetDouble(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034392)))
        _detailRow.ItemType = Common.GetString(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034416)))
        _detailRow.MoreDesc = Common.GetString(gv.GetRowCellValue(RowNumber, StringResources.Decoder.GetString(3034438)))


    End Sub

    ''' <summary>
    ''' Fills the revision header record from the form's editors, storing Ratio as cRatio. An empty
    ''' customer, currency, payment term or sales rep falls back to empty text, the local currency
    ''' or a fixed default, so those fields are always set.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsNewCashSalesOrder.CashSalesOrderRevRelTable, ByVal Ratio As Double)

        If Not glkCustomer.EditValue Is Nothing AndAlso glkCustomer.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.strCustCode = glkCustomer.EditValue.ToString
            _MasterRevInFo.strCustName = glkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If


        _MasterRevInFo.strContact = Common.GetString(cboAttentionTo.EditValue)
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoBilLTo.Text.Trim

        _MasterRevInFo.strCustPoNo = txtCustPo.Text.Trim
        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If

        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = gStrConfigLocalCurrency
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If
        _MasterRevInFo.cRatio = Ratio


        ' When dsMaster already holds a loaded header row, ship-to comes from that row. Otherwise
        ' it comes from the billing memo when the same-as-billing box is checked, and is left
        ' empty when it is not.
        If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = dsMaster.Tables(0).Rows(0)(StringResources.Decoder.GetString(3034458)).ToString
        Else
            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBilLTo.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If


        If glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = StringResources.Decoder.GetString(3034476)
        Else
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        End If


        If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
            ' A DBNull stored flag falls back to the checkbox, as it does when no header row is
            ' loaded.
            If Convert.IsDBNull(dsMaster.Tables(0).Rows(0)(StringResources.Decoder.GetString(3034484))) = True Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = dsMaster.Tables(0).Rows(0)(StringResources.Decoder.GetString(3034508))
            End If

        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If
        ' Revision -1 gets a fixed status instead of the status box text.
        If intRevTxnNo = -1 Then
            _MasterRevInFo.strStatus = StringResources.Decoder.GetString(3034532)
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If
        ' Joins the chosen date with the current time of day through a string round-trip.
        ' ToShortDateString and Parse both use the current culture, so the formats agree.
        _MasterRevInFo.dtTxnDate = DateTime.Parse(dtTxnDate.DateTime.ToShortDateString & StringResources.Decoder.GetString(3034548) & Now.ToShortTimeString)

        ' A blank revision box gets a fixed default revision number.
        If CType(txtRevision, DevExpress.XtraEditors.TextEdit).Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = StringResources.Decoder.GetString(3034554)
        Else
            _MasterRevInFo.strRevisionNo = CType(txtRevision, DevExpress.XtraEditors.TextEdit).Text.Trim
        End If

        _MasterRevInFo.TaxTxnAmount = Common.GetDouble(txtTxnTaxAmount.EditValue)
        _MasterRevInFo.TaxTxnScheme = Common.GetString(glkTaxScheme.Text)

        ' Creator and modifier are both the logged-in user, whichever of them saves the revision.
        _MasterRevInFo.strModUser = gLoginUser.UserID
        _MasterRevInFo.strCreator = gLoginUser.UserID
        _MasterRevInFo.dtModDate = DateTime.Parse(Today().ToShortDateString & StringResources.Decoder.GetString(3034564) & Now().ToShortTimeString)


        ' dtpReqDelivery must hold a parsable date; there is no empty check as there is for the
        ' reserve dates.
        _MasterRevInFo.dtRequestDeliveryDate = DateTime.Parse(dtpReqDelivery.EditValue.ToString)

        ' Price and tax scheme IDs are set only when a scheme is chosen; otherwise the record
        ' keeps its prior values.
        If Not glkPriceScheme.EditValue Is Nothing AndAlso glkPriceScheme.EditValue.ToString <> String.Empty Then
            _MasterRevInFo.intPriceScheme = Integer.Parse(glkPriceScheme.EditValue.ToString)
        End If

        If Not glkTaxScheme.EditValue Is Nothing AndAlso glkTaxScheme.EditValue.ToString.Trim <> String.Empty Then
            _MasterRevInFo.intTaxScheme = Integer.Parse(glkTaxScheme.EditValue.ToString)
        End If

        _MasterRevInFo.strRemark = MemoRemark.Text


        ' Charges, deposit and net amount are set only from non-empty text, leaving earlier values
        ' otherwise.
        If txtDeliveryCharges.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblDeliveryCharges = Common.GetDouble(txtDeliveryCharges.Text.Trim)
        End If

        If txtLessDeposit.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblLessDeposit = Common.GetDouble(txtLessDeposit.Text.Trim)
        End If

        If txtNetAmount.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblNetAmount = Common.GetDouble(txtNetAmount.Text.Trim)
        End If


        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim

        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim

        ' Reserve dates are stored only when their editors hold a value, combined with the current
        ' time like the transaction date.
        If Common.GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = DateTime.Parse(dtpReserveCol9.DateTime.ToShortDateString & StringResources.Decoder.GetString(3034570) & Now().ToShortTimeString)

        End If

        If Common.GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = DateTime.Parse(dtpReserveCol10.DateTime.ToShortDateString & StringResources.Decoder.GetString(3034576) & Now().ToShortTimeString)

        End If

        _MasterRevInFo.dblReservecol11 = Common.GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = Common.GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = Common.GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = Common.GetDouble(spnReserveCol14.Value.ToString)
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text

        _MasterRevInFo.intCompanyID = gCompany.ID
    End Sub

    ''' <summary>
    ''' Reprices every grid line. It first records the scheme in intOldPriceSchemeID, or 0 when
    ''' clearing, so glkPriceScheme_EditValueChanged can skip a repeat of the same scheme. Each row
    ''' gets the looked-up price for its item, UOM, company and scheme, or 0 when clearing. It is
    ''' then converted to the selling currency, totalled and redrawn.
    ''' </summary>
    Protected Sub UpdatePriceBasedOnPriceScheme(ByVal PriceSchemeID As Integer, ByVal EmptyThePrice As Boolean)
        If EmptyThePrice Then
            intOldPriceSchemeID = 0
        Else
            intOldPriceSchemeID = PriceSchemeID
        End If

        Dim iCnt As Integer = 0
        For iCnt = 0 To (gv.RowCount - 1)

            ' Each row is focused in turn before its price is set and Cal_Line_Total, which takes
            ' no row argument, is called.
            gv.FocusedRowHandle = iCnt

            If Not EmptyThePrice Then
                gv.SetRowCellValue(iCnt, gcItemPrice, Common.GetItemUOMPrice(gDBsetting, gv.GetRowCellValue(iCnt, gcItem).ToString, gv.GetRowCellValue(iCnt, gcItemUOM).ToString, gCompany.ID, PriceSchemeID))
            Else
                gv.SetRowCellValue(iCnt, gcItemPrice, 0)
            End If


            ' Without a selected currency, the local currency serves as the selling currency, so
            ' conversion still runs.
            ConvertPriceToSellingCurrency(gDBsetting, If(glkCurrency.EditValue Is Nothing, gStrConfigLocalCurrency, glkCurrency.EditValue.ToString), gv.GetDataRow(iCnt), gStrConfigLocalCurrency, gCompany.ID)

            Cal_Line_Total()
            gv.RefreshRow(iCnt)

        Next
    End Sub

    ''' <summary>
    ''' Fills the shared frmAdvancedSearch with an empty order number, the cash sales screen and the
    ''' current customer filter, then shows it. Unless it was cancelled, the chosen order and
    ''' customer are loaded. The customer search handler is then called directly with Nothing as its
    ''' event args.
    ''' </summary>
    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        frmAdvancedSearch.SoNo = String.Empty
        frmAdvancedSearch.FromScreen = XtraFrmMain.SalesModule.ViewCashSales

        frmAdvancedSearch.CustomerCode = Common.GetString(glkSearchCustomer.EditValue)

        frmAdvancedSearch = XtraFrmAdvancedSearchS.ShowAdvancdSearch(frmAdvancedSearch)
        If frmAdvancedSearch.Canceled = False Then
            glkCashNo.EditValue = frmAdvancedSearch.SoNo
            glkSearchCustomer.EditValue = frmAdvancedSearch.CustomerCode
            txtSearchCUstomer_EditValueChanged(Sender, Nothing)
        End If
    End Sub
#End Region

#End Region

#Region " Control Events "
    ''' <summary>
    ''' Text typed into the sales rep lookup that is not in its list becomes a new row in the
    ''' DataTable bound to glkSalesInCharge. Setting Handled accepts that text as the value. The
    ''' data source must be a DataTable for the adds to work.
    ''' </summary>
    Private Sub cboSlaesInCharge_ProcessNewValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs)
        Dim newRow As DataRow = TryCast(glkSalesInCharge.Properties.DataSource, DataTable).NewRow
        newRow(StringResources.Decoder.GetString(3034582)) = e.DisplayValue.ToString
        TryCast(glkSalesInCharge.Properties.DataSource, DataTable).Rows.Add(newRow)
        glkSalesInCharge.Properties.View.RefreshData()
        e.Handled = True

    End Sub


    ''' <summary>
    ''' Clearing the scheme zeroes all prices and resets intOldPriceSchemeID to 0. A different
    ''' scheme reprices the lines, and the same scheme does nothing. For example, with the stored
    ''' scheme at 2, choosing 2 is skipped, while choosing 3 reprices and stores 3.
    ''' </summary>
    Private Sub glkPriceScheme_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If glkPriceScheme.EditValue Is Nothing Then Exit Sub
        If glkPriceScheme.EditValue.ToString.Trim = String.Empty Then
            UpdatePriceBasedOnPriceScheme(intOldPriceSchemeID, True)
        Else
            If intOldPriceSchemeID <> CType(glkPriceScheme.EditValue, Integer) Then
                UpdatePriceBasedOnPriceScheme(glkPriceScheme.EditValue, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty tax scheme clears the transaction tax amount before the net amount is recalculated.
    ''' Otherwise the scheme is passed on to be applied.
    ''' </summary>
    Private Sub glkTaxScheme_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If glkTaxScheme.EditValue Is Nothing Then Exit Sub
        If glkTaxScheme.EditValue.ToString.Trim = String.Empty Then
            txtTxnTaxAmount.Text = String.Empty
            CalculateNetAmount()
        Else
            UpdateTaxPriceIntoNetAmount(glkTaxScheme.EditValue.ToString)
        End If

    End Sub

    ''' <summary>
    ''' Recalculates the net amount and remembers the scheme in pTaxScheme only when a net amount is
    ''' showing. With empty net amount text, pTaxScheme keeps its previous value.
    ''' </summary>
    Protected Sub UpdateTaxPriceIntoNetAmount(ByVal TaxScheme As String)
        If txtNetAmount.Text.Trim <> String.Empty Then
            CalculateNetAmount()
            pTaxScheme = TaxScheme
        End If
    End Sub

#End Region

End Class

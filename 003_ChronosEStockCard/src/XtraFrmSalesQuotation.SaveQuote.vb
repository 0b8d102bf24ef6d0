' Saves the sales quotation shown on the form and then brings the left-hand transaction list in
' line with the result. IsSavedSalesQuote validates input and builds one master record, one
' master-revision record (from ConstructValueForMasterRev) and one detail record per grid row
' (from ContructValueForRevDetail). It then passes them to clsSalesQuotation.Save. On success the
' form fields _CurrentTx, _RunRevNo and _CurrentRev take the saved values, and UpdateBackTOLHSList
' and later saves read them. UpdateBackTOLHSList updates, adds or removes the quote's row in the
' list grid, whose backing table CreateLHSGridTableStyle builds.
#Region "Options Statements"

Option Explicit On
Option Strict On

#End Region

#Region "Imports Statements"

Imports DevExpress.XtraViewLayoutEx
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.clsLogin
Imports DevExpress.XtraEditors.Mask

#End Region

#Region "Class Declaration & Handlers"

Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm


#End Region

#Region "Create LHS at the first time"

    ''' <summary>
    ''' Builds the SSQ table that backs the left-hand list and binds the grid to a view of it. The
    ''' five column names must match the keys used below and in UpdateBackTOLHSList.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()
        If p_dsSalesGridSt Is Nothing Then _
            p_dsSalesGridSt = New DataSet()
        ' The table is created only when the DataSet has no tables, so a repeated call keeps the
        ' rows already in it. Columns added by name alone are of type String.
        If (p_dsSalesGridSt.Tables.Count = 0) Then
            p_dsSalesGridSt.Tables.Add("SSQ")
            p_dsSalesGridSt.Tables("SSQ").Columns.Add("Rev")
            p_dsSalesGridSt.Tables("SSQ").Columns.Add("TXNNO")
            p_dsSalesGridSt.Tables("SSQ").Columns.Add("STATUS")
            p_dsSalesGridSt.Tables("SSQ").Columns.Add("DATE")
            p_dsSalesGridSt.Tables("SSQ").Columns.Add("INTREVNO")
        End If
        ' A fresh DataView is bound on each call. Rows later added to Tables(0) appear in the grid
        ' through this view.
        Dim bssmv As New DataViewManager(p_dsSalesGridSt)
        Dim dvmv As DataView
        dvmv = bssmv.CreateDataView(p_dsSalesGridSt.Tables("SSQ"))
        gcTxnList.DataSource = dvmv
        GridViewTxnList.Columns("Rev").Caption = strRev
        GridViewTxnList.Columns("TXNNO").Caption = strTxnNo
        GridViewTxnList.Columns("STATUS").Caption = strStatus
        GridViewTxnList.Columns("DATE").Caption = strDate
        ' INTREVNO gets the same caption as Rev.
        GridViewTxnList.Columns("INTREVNO").Caption = strRev
        GridViewTxnList.BestFitColumns()
    End Sub

#End Region

#Region "Event Handling"
    'Common function for check saved or not
    Protected Function IsSavedSalesQuote() As Boolean
        ' False comes from failed input validation or a failed save. The save result is also
        ' reported by message box.
        Dim bReturn As Boolean = True

        'Verify Date Validity
        If VerifyInput() < 0 Then
            ' A negative result from VerifyInput stops here, before any record is built. No
            ' message is shown and the list is left untouched.
            Return False
        End If

        Dim oSales As New clsSalesQuotation(oCurrUser)

        Dim oMasterRec As clsSalesQuotation.SalesQuoteMasterTable
        Dim oMasterRevRow As clsSalesQuotation.SalesQuoteRevRelTable
        Dim oDetailRow As clsSalesQuotation.SalesQuoteRevRelDetailTable

        '_______________________________MASTER_________________________________

        oMasterRec = New clsSalesQuotation.SalesQuoteMasterTable

        ' Chooses the internal revision number by comparing the revision text, case-insensitively,
        ' with _CurrentRev. If the box is blank, or the text is "r1" and _CurrentRev is "R1",
        ' _RunRevNo is kept. If the text is "R2", -1 is sent instead.
        oMasterRec.intCompanyID = _CompanyID
        If txtRevision.Text.Trim = String.Empty Then
            oMasterRec.intRevTxnNo = _RunRevNo
        ElseIf Not txtRevision.Text.Trim.ToUpper.Equals(_CurrentRev.ToUpper) Then
            oMasterRec.intRevTxnNo = -1
        Else
            oMasterRec.intRevTxnNo = _RunRevNo
        End If
        ' _CurrentTx is "NEW" for a quote that has not been saved yet, as the checks after Save
        ' and in UpdateBackTOLHSList expect.
        oMasterRec.strTxnNo = _CurrentTx
        oSales.MasterRow = oMasterRec

        '_________________________MASTER REVISION____________________
        Dim dblCurrRatio As Double = 0
        ' The rate is looked up only when a currency is chosen. A zero result, from no currency or
        ' from the lookup, becomes 1, so the multiplication in ContructValueForRevDetail leaves
        ' local totals unchanged.
        If Not glkCurrency.EditValue Is Nothing AndAlso Not glkCurrency.EditValue.ToString.Trim = String.Empty Then
            dblCurrRatio = getTodayCurrencyRate(oCurrUser, glkCurrency.EditValue.ToString(), _ENCur, _CompanyID)
        End If
        If dblCurrRatio = 0 Then
            dblCurrRatio = 1
        End If
        oMasterRevRow = New clsSalesQuotation.SalesQuoteRevRelTable
        ConstructValueForMasterRev(oMasterRevRow, dblCurrRatio)
        ' Clearing first leaves exactly one master revision row in the save object.
        oSales.ClearMasterRev()
        oSales.AddMasterRev(oMasterRevRow)

        '___________________________DETAIL_______________________________
        Dim NumberofDeta As Integer
        oDetailRow = Nothing

        ' Adds one detail record per grid row. An empty grid saves no details.
        oSales.ClearRevDetail()
        For NumberofDeta = 0 To gv.RowCount - 1

            oDetailRow = New clsSalesQuotation.SalesQuoteRevRelDetailTable
            ContructValueForRevDetail(oDetailRow, NumberofDeta, dblCurrRatio)
            oSales.AddRevDetail(oDetailRow)

        Next

        ' Save works on a copy of the attachment table. The form's table is replaced by the save
        ' object's copy only after a successful save.
        oSales.AttachmentTable = m_AttachmentTable.Copy()

        If oSales.Save Then
            ' The status is set before EnableControl and before UpdateBackTOLHSList, which both
            ' read txtStatus.Text.
            If _CurrentTx = "NEW" Then _
            txtStatus.Text = "NEW REVISION"

            m_AttachmentTable = oSales.AttachmentTable.Copy()

            ' These values are read back from the save object after Save. Later saves and
            ' UpdateBackTOLHSList use them to find the quote's rows.
            _CurrentTx = oSales.MasterRow.strTxnNo
            _RunRevNo = oSales.MasterRow.intRevTxnNo
            _CurrentRev = oMasterRevRow.strRevisionNo

            ' The revision box is filled only when it was blank. It then takes the revision number
            ' held by the revision row, which ConstructValueForMasterRev set to "NEW" for a blank
            ' box.
            If txtRevision.Text.Trim = String.Empty Then _
            txtRevision.Text = oMasterRevRow.strRevisionNo

            txtTxnNo.Text = oSales.MasterRow.strTxnNo
            oSales = Nothing

            Call EnableControl(txtStatus.Text)

            'AcceptChange
            m_dsOpenQuote.AcceptChanges()
            p_dsAttachment.AcceptChanges()
            Call XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_OK, _
            My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, _
            Windows.Forms.MessageBoxIcon.Information)
        Else
            ' After a failed save the form fields keep their pre-save values, and the list refresh
            ' below still runs with them.
            bReturn = False
            Call XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, _
            My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, _
            Windows.Forms.MessageBoxIcon.Information)

        End If


        ' Runs after both outcomes.
        Call UpdateBackTOLHSList()

        Return bReturn
    End Function

    'Common function for update leftside list

    Protected Sub UpdateBackTOLHSList()
        ' A quote that is still "NEW" with revision -1 has nothing to show in either list. Both
        ' conditions must hold for the early return.
        If _CurrentTx.Trim = "NEW" AndAlso _RunRevNo = -1 Then
            Return
        End If

        Dim oNewRow As DataRow
        Dim RowIndex As Integer = -1
        oNewRow = Nothing

        '________________________For Quotation List Only_____________
        RowIndex = glkQuoteNo.Properties.View.LocateByValue(0, glkQuoteNo.Properties.View.Columns("QUOTE_TXN_NO"), _CurrentTx)
        ' When no lookup row has this transaction number, the handle fails IsValidRowHandle, so
        ' only existing quotes are updated. No row is ever added to the lookup.
        If glkQuoteNo.Properties.View.IsValidRowHandle(RowIndex) Then
            glkQuoteNo.Properties.View.SetRowCellValue(RowIndex, "QUOTE_INT_REV_NO", _RunRevNo)
            glkQuoteNo.Properties.View.SetRowCellValue(RowIndex, "QUOTE_VCH_STATUS", txtStatus.Text)
            glkQuoteNo.Properties.View.RefreshRow(RowIndex)
        End If

        '____________________Above is over______________________________

        If cboStatus.Text.Trim = String.Empty Or _
        txtStatus.Text.Equals(cboStatus.Text) Then

            ' Reached when the status filter is blank or equals the quote's status, so the quote
            ' belongs in the grid. Its row is updated when found and added otherwise.
            RowIndex = GridViewTxnList.LocateByValue(0, gcTxnNo, _CurrentTx)
            If GridViewTxnList.IsValidRowHandle(RowIndex) Then
                GridViewTxnList.SetRowCellValue(RowIndex, "INTREVNO", _RunRevNo)
                GridViewTxnList.SetRowCellValue(RowIndex, "STATUS", txtStatus.Text)
                GridViewTxnList.RefreshRow(RowIndex)
            Else
                ' This requires p_dsSalesGridSt to already hold the SSQ table. The new row has an
                ' empty Rev and today's date with no time part.
                oNewRow = p_dsSalesGridSt.Tables(0).NewRow
                oNewRow.Item("Rev") = String.Empty
                oNewRow.Item("TXNNO") = _CurrentTx
                oNewRow.Item("STATUS") = txtStatus.Text
                oNewRow.Item("DATE") = Today
                oNewRow.Item("INTREVNO") = _RunRevNo
                p_dsSalesGridSt.Tables(0).Rows.Add(oNewRow)
            End If
        Else
            ' The quote's status no longer matches the filter, so any row it has is removed from
            ' the grid.
            RowIndex = GridViewTxnList.LocateByValue(0, gcTxnNo, _CurrentTx)
            If GridViewTxnList.IsValidRowHandle(RowIndex) Then
                GridViewTxnList.DeleteRow(RowIndex)
                ' PostEditor commits any pending cell edit after the deletion.
                GridViewTxnList.PostEditor()
            End If
        End If

        'CREATE GRID IF GRID DO NOT HAVE ANY ROW
        If gcTxnList.DataSource Is Nothing Then Call CreateLHSGridTableStyle()

    End Sub

    ''' <summary>
    ''' Contruct Detail Table according to control value on screen
    ''' </summary>
    ''' <param name="_detailRow">InOut Data Table</param>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsSalesQuotation.SalesQuoteRevRelDetailTable, ByVal RowNumber As Integer, ByVal CurrRatio As Double)

        ' Copies one grid row into a detail record. The detail takes _RunRevNo, not the master's
        ' intRevTxnNo, which may have been set to -1.
        _detailRow.intRevTxnNo = _RunRevNo
        _detailRow.strItemCode = gv.GetRowCellValue(RowNumber, gcItem).ToString

        ' Quantity is parsed without an empty check, unlike the fields below.
        _detailRow.dlbQty = GetDouble(gv.GetRowCellValue(RowNumber, gcQty).ToString)

        _detailRow.strUOM = gv.GetRowCellValue(RowNumber, gcItemUOM).ToString

        ' Numeric cells are copied only when not empty, so a blank cell leaves the record's
        ' default value.
        If gv.GetRowCellValue(RowNumber, "dblDiscount").ToString <> String.Empty Then
            _detailRow.dblDiscount = GetDouble(gv.GetRowCellValue(RowNumber, "dblDiscount").ToString())
        End If

        If gv.GetRowCellValue(RowNumber, "dblItemPrice").ToString() <> String.Empty Then
            _detailRow.dblItemPrice = GetDouble(gv.GetRowCellValue(RowNumber, "dblItemPrice").ToString)
        End If
        System.Console.WriteLine(_detailRow.dblItemPrice.ToString)


        If gv.GetRowCellValue(RowNumber, "dblLineTotal").ToString() <> String.Empty Then
            _detailRow.dblLineTotal = GetDouble(gv.GetRowCellValue(RowNumber, "dblLineTotal").ToString)
        End If

        ' This requires a currency to be selected, because EditValue is converted to a string
        ' without a Nothing check.
        _detailRow.strFromCurr = glkCurrency.EditValue.ToString.Trim
        _detailRow.strToCurr = _ENCur
        _detailRow.dblCurrRatio = CurrRatio

        If gv.GetRowCellValue(RowNumber, "dblLocalLineTotal").ToString <> String.Empty Then
            ' The local total is scaled by the ratio. A cell value of 100 with a ratio of 1.35
            ' becomes 135, and with the fallback ratio of 1 it stays 100.
            _detailRow.dblLocalLineTotal = GetDouble(gv.GetRowCellValue(RowNumber, "dblLocalLineTotal").ToString) * CurrRatio
        End If

        If gv.GetRowCellValue(RowNumber, "dblReserveCol1").ToString <> String.Empty Then
            _detailRow.dblReserveCol1 = GetDouble(gv.GetRowCellValue(RowNumber, "dblReserveCol1").ToString)
        End If

        If gv.GetRowCellValue(RowNumber, "dblReserveCol2").ToString <> String.Empty Then
            _detailRow.dblReserveCol2 = GetDouble(gv.GetRowCellValue(RowNumber, "dblReserveCol2").ToString)
        End If

        _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, "strReserveCol3").ToString
        _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, "strReserveCol4").ToString
        _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, "strReserveCol5").ToString

        _detailRow.IntCompanyID = _CompanyID

        ' GetString and GetDouble take the raw cell objects, so these three fields need no empty
        ' check.
        _detailRow.TaxScheme = GetString(gv.GetRowCellValue(RowNumber, "strTaxScheme"))
        _detailRow.TaxAmount = GetDouble(gv.GetRowCellValue(RowNumber, "dblTaxAmount"))
        _detailRow.Moredesc = GetString(gv.GetRowCellValue(RowNumber, "ITEM_MORE_DESC"))
    End Sub

    ''' <summary>
    ''' Fills the revision header from the form controls and the loaded quote. IsSavedSalesQuote
    ''' passes the ratio it computed.
    ''' </summary>
    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsSalesQuotation.SalesQuoteRevRelTable, ByVal Ratio As Double)

        ' With no customer chosen, the code and name are stored as empty strings.
        If Not GlkCustomer.EditValue Is Nothing AndAlso Not GlkCustomer.EditValue.ToString.Trim = String.Empty Then
            _MasterRevInFo.strCustCode = GlkCustomer.EditValue.ToString
            _MasterRevInFo.strCustName = GlkCustomer.Text
        Else
            _MasterRevInFo.strCustCode = String.Empty
            _MasterRevInFo.strCustName = String.Empty
        End If

        _MasterRevInFo.strContact = GetString(cboAttentionTo.EditValue)
        _MasterRevInFo.strTelNo = txtCustTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoBilLTo.Text.Trim
        If glkPaymentTerm.EditValue Is Nothing Then
            _MasterRevInFo.strPayTerm = String.Empty
        Else
            _MasterRevInFo.strPayTerm = glkPaymentTerm.EditValue.ToString.Trim
        End If
        ' With no currency chosen, the header falls back to _ENCur.
        If glkCurrency.EditValue Is Nothing Then
            _MasterRevInFo.strCurrency = _ENCur
        Else
            _MasterRevInFo.strCurrency = glkCurrency.EditValue.ToString.Trim
        End If

        _MasterRevInFo.cRatio = Ratio

        ' When a quote is loaded, its stored ship-to address is kept and the checkbox is ignored.
        ' Only for an unloaded quote does a ticked checkbox copy the bill-to text.
        If Not m_dsOpenQuote Is Nothing AndAlso m_dsOpenQuote.Tables.Count > 0 AndAlso m_dsOpenQuote.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = m_dsOpenQuote.Tables(0).Rows(0)("strShipTo").ToString
        Else
            If ChkShipSameBill.CheckState = Windows.Forms.CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoBilLTo.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If
        End If
        'Changed for NULL
        If Not glkSalesInCharge.EditValue Is Nothing Then
            _MasterRevInFo.strSalesRep = glkSalesInCharge.EditValue.ToString.Trim
        Else
            _MasterRevInFo.strSalesRep = ""
        End If

        If Not m_dsOpenQuote Is Nothing AndAlso m_dsOpenQuote.Tables.Count > 0 AndAlso m_dsOpenQuote.Tables(0).Rows.Count > 0 Then

            ' A DBNull flag in the loaded quote falls back to the checkbox state.
            If Convert.IsDBNull(m_dsOpenQuote.Tables(0).Rows(0)(SQ.ship_bill_address_same)) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(m_dsOpenQuote.Tables(0).Rows(0)(SQ.ship_bill_address_same))
            End If
        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked

        End If

        ' A quote without an internal revision (-1) is saved with the status "NEW REVISION".
        ' Otherwise the status box is used.
        If _RunRevNo = -1 Then
            _MasterRevInFo.strStatus = "NEW REVISION"
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' Combines the picker's date with the current hour and minute through a string round trip
        ' in the current culture. Seconds are dropped because the short time format omits them.
        _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString & " " & Now.ToShortTimeString)

        If txtRevision.Text.Trim = String.Empty Then
            ' A blank revision box is stored as "NEW".
            _MasterRevInFo.strRevisionNo = "NEW"
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        _MasterRevInFo.TxnTaxAmount = GetDouble(txtTxnTaxAmount.EditValue)


        ' The current user is recorded as both modifier and creator on every save.
        _MasterRevInFo.strModUser = _cUser.UserID
        _MasterRevInFo.strCreator = _cUser.UserID
        _MasterRevInFo.dtModDate = Date.Parse(Today.ToShortDateString & " " & Now.ToShortTimeString)

        ' This requires the delivery date editor to hold a value that Date.Parse accepts.
        _MasterRevInFo.dtRequestDeliveryDate = Date.Parse(dtpReqDelivery.EditValue.ToString())

        ' Scheme numbers are parsed only when a scheme is chosen. A non-numeric EditValue would
        ' raise a FormatException.
        If Not glkPriceScheme.EditValue Is Nothing AndAlso Not glkPriceScheme.EditValue.ToString = String.Empty Then
            _MasterRevInFo.intPriceScheme = Integer.Parse(glkPriceScheme.EditValue.ToString)
        End If

        If Not glkTaxScheme.EditValue Is Nothing AndAlso Not glkTaxScheme.EditValue.ToString.Trim = String.Empty Then
            _MasterRevInFo.intTaxScheme = Integer.Parse(glkTaxScheme.EditValue.ToString)
        End If

        _MasterRevInFo.strRemark = MemoRemark.Text

        ' Amounts are copied only when their text box is not blank.
        If txtDeliveryCharges.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblDeliveryCharges = GetDouble(txtDeliveryCharges.Text.Trim)
        End If
        If txtLessDeposit.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblLessDeposit = GetDouble(txtLessDeposit.Text.Trim)
        End If
        If txtNetAmount.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblNetAmount = GetDouble(txtNetAmount.Text.Trim)
        End If

        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim
        _MasterRevInFo.dt_expirydate = dtpExpiryDate.DateTime


        ' The reserve dates are stored only when the editor holds a value, using the picker's date
        ' with the current time as above.
        If GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If
        If GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString & " " & Now.ToShortTimeString)
        End If

        ' Spin editor values go through a string before GetDouble.
        _MasterRevInFo.dblReservecol11 = GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = GetDouble(spnReserveCol14.Value.ToString)
        _MasterRevInFo.strReserveCol15 = memoReserveCol15.Text

        _MasterRevInFo.intCompanyID = _CompanyID

    End Sub

#End Region

End Class

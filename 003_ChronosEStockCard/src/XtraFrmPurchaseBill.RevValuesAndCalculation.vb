' Copies the form's header controls and detail grid into purchase bill revision master and detail
' records, keeps the bill total and balance in step with grid edits, and checks invoice amounts as
' they are typed. ConstructValueForMasterRev reads the header controls, the stored address dataset
' and the joined PO list from GetPoString, while ContructValueForRevDetail fills one detail record
' per grid row with the same currency ratio. An invoice amount edit first passes
' gv_ValidatingEditor, then gv_CellValueChanged, which recomputes the bill and balance through
' CalculateNetAmount. The clear methods reset header and reserve fields, and picking a PO appends
' its lines and then empties the picker.
Imports System.Windows.Forms

Imports Chronos.ChronosV3

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.Utils

Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' In the code shown, this is only ever set to Nothing, by ClearSupplierInfo.
    ''' </summary>
    Dim m_dsSupplier As DataSet
    ''' <summary>
    ''' When this holds at least one row, row 0's Address and SameShipAddress columns take priority
    ''' over the ship-to checkbox and bill-to memo in ConstructValueForMasterRev.
    ''' </summary>
    Dim m_dsPurBillAddress As DataSet


#Region " Construct Value Methods "

    ''' <summary>
    ''' Fills one revision detail record from grid row RowNumber. The line total stays in the bill
    ''' currency and the local line total in local currency, with Ratio and the from/to currency
    ''' codes stored so the pair can be related.
    ''' </summary>
    Protected Sub ContructValueForRevDetail(ByRef _detailRow As clsPurchaseBill.PurchaseBillRevRelDetailTable, _
                                            ByVal RowNumber As Integer, ByVal Ratio As Double)

        ' Integer.Parse throws if the transaction number cell is blank or not numeric, because
        ' this field is not routed through GetDouble or GetString like the others.
        _detailRow.intTxnNo = Integer.Parse(gv.GetRowCellValue(RowNumber, COL_DTL_TXNNO).ToString)
        _detailRow.intRevTxnNo = m_intTxnNo
        _detailRow.PONO = GetString(gv.GetRowCellValue(RowNumber, COL_DTL_SUPP_PO))
        _detailRow.InvoiceAmount = GetDouble(gv.GetRowCellValue(RowNumber, COL_DTL_INV_AMOUNT))
        _detailRow.InvoiceDate = gv.GetRowCellValue(RowNumber, COL_DTL_INV_DATE)
        _detailRow.SuppInvoiceNo = GetString(gv.GetRowCellValue(RowNumber, COL_DTL_SUPP_INV_NO))
        _detailRow.SuppDONO = GetString(gv.GetRowCellValue(RowNumber, COL_DTL_SUPP_DO_NO))
        _detailRow.dblLineTotal = GetDouble(gv.GetRowCellValue(RowNumber, COL_DTL_LINE_TOTAL))

        _detailRow.dblLocalLineTotal = GetDouble(gv.GetRowCellValue(RowNumber, COL_LOCAL_LINE_TOTAL))
        _detailRow.dblCurrRatio = Ratio
        _detailRow.strFromCurr = glkCurrency.EditValue.ToString.Trim
        _detailRow.strToCurr = goAppInfo.strLocalCurrCode

        ' Reserve columns 1 and 2 are only assigned when the cell has text, so a blank cell leaves
        ' whatever value the record already held.
        If gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL1).ToString <> String.Empty Then
            _detailRow.dblReserveCol1 = GetDouble(gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL1).ToString)
        End If

        If gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL2).ToString <> String.Empty Then
            _detailRow.dblReserveCol2 = GetDouble(gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL2).ToString)
        End If

        ' Reserve columns 3 to 5 are copied as plain text, blank or not.
        _detailRow.strReserveCol3 = gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL3).ToString
        _detailRow.strReserveCol4 = gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL4).ToString
        _detailRow.strReserveCol5 = gv.GetRowCellValue(RowNumber, COL_DTL_RESERVECOL5).ToString
        _detailRow.MoreDesc = GetString(gv.GetRowCellValue(RowNumber, COL_DTL_MOREDESC))
        _detailRow.IntCompanyID = goAppInfo.intCompanyID
    End Sub

    ''' <summary>
    ''' Joins the distinct supplier PO values of all grid rows with ";" in first-seen order. For
    ''' example, rows with PO A, B, A give "A;B", and an empty grid gives an empty string.
    ''' </summary>
    Protected Function GetPoString() As String

        Dim strPOString As String = String.Empty
        Dim arrDistinctPO As New ArrayList

        For intIdx = 0 To gv.RowCount - 1

            If Not arrDistinctPO.Contains(gv.GetRowCellValue(intIdx, COL_DTL_SUPP_PO)) Then
                arrDistinctPO.Add(gv.GetRowCellValue(intIdx, COL_DTL_SUPP_PO))
            End If

        Next

        For intIdx = 0 To arrDistinctPO.Count - 1
            ' The separator goes before every item except the first, so there is no leading or
            ' trailing ";".
            If intIdx <> 0 Then
                strPOString += ";"
            End If

            strPOString += arrDistinctPO.Item(intIdx).ToString

        Next

        Return strPOString

    End Function

    Protected Sub ConstructValueForMasterRev(ByRef _MasterRevInFo As clsPurchaseBill.PurchaseBillRevRelTable, ByVal Ratio As Double)

        'Populate Master


        If Not glkSupplier.EditValue Is Nothing AndAlso glkSupplier.EditValue.ToString.Trim <> String.Empty Then
            ' The code comes from the lookup's EditValue and the name from its displayed text.
            _MasterRevInFo.strSuppCode = glkSupplier.EditValue.ToString
            _MasterRevInFo.strSuppName = glkSupplier.Text
        Else
            _MasterRevInFo.strSuppName = String.Empty
            _MasterRevInFo.strSuppName = String.Empty
        End If

        ' Multiple suppliers is always recorded as False here, because the form holds a single
        ' supplier lookup.
        _MasterRevInFo.bMultipleSupp = False
        _MasterRevInFo.strContact = cboAttentionTo.Text.Trim
        _MasterRevInFo.strTelNo = txtSuppTelNo.Text.Trim
        _MasterRevInFo.strFaxNo = txtFaxNo.Text.Trim
        _MasterRevInFo.strBillTo = MemoAddress.Text.Trim

        'Populate PO No.
        _MasterRevInFo.strPONO = GetPoString()

        _MasterRevInFo.cRatio = Ratio

        ' Ship-to is chosen in this order: the stored address row if present, then the bill-to
        ' memo when the same-address box is checked, otherwise empty.
        If Not m_dsPurBillAddress Is Nothing AndAlso m_dsPurBillAddress.Tables.Count > 0 AndAlso m_dsPurBillAddress.Tables(0).Rows.Count > 0 Then
            _MasterRevInFo.strShipTo = m_dsPurBillAddress.Tables(0).Rows(0).Item("Address").ToString
        Else

            If ChkShipSameBill.CheckState = CheckState.Checked Then
                _MasterRevInFo.strShipTo = MemoAddress.Text
            Else
                _MasterRevInFo.strShipTo = String.Empty
            End If

        End If


        If Not m_dsPurBillAddress Is Nothing AndAlso m_dsPurBillAddress.Tables.Count > 0 AndAlso m_dsPurBillAddress.Tables(0).Rows.Count > 0 Then

            ' A DBNull flag in the stored row falls back to the checkbox, so the record never
            ' receives a null here.
            If Convert.IsDBNull(m_dsPurBillAddress.Tables(0).Rows(0).Item("SameShipAddress")) Then
                _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
            Else
                _MasterRevInFo.bShipToSame = CBool(m_dsPurBillAddress.Tables(0).Rows(0).Item("SameShipAddress"))
            End If

        Else
            _MasterRevInFo.bShipToSame = ChkShipSameBill.Checked
        End If


        ' A transaction number of -1 marks a bill not yet saved, so it starts as active. Otherwise
        ' the status shown on screen is kept.
        If m_intTxnNo = -1 Then
            _MasterRevInFo.strStatus = STATUS_ACTIVE
        Else
            _MasterRevInFo.strStatus = txtStatus.Text.Trim
        End If

        ' The date comes from the picker and the time from the clock. For example, a picker date
        ' of the 3rd combined with a clock time of 14:05 gives the 3rd at 14:05. The round trip
        ' through short strings depends on the current culture parsing its own format.
        _MasterRevInFo.dtTxnDate = Date.Parse(dtTxnDate.DateTime.ToShortDateString + "  " + Now.ToShortTimeString())
        ' A blank revision box is stored as NULL_RevisionNo, not as an empty string.
        If txtRevision.Text.Trim = String.Empty Then
            _MasterRevInFo.strRevisionNo = NULL_RevisionNo
        Else
            _MasterRevInFo.strRevisionNo = txtRevision.Text.Trim
        End If

        ' Each amount is only assigned when its box has text. Otherwise the record keeps its
        ' existing value.
        If txtBillAmount.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblNetAmount = GetDouble(txtBillAmount.EditValue)
        End If

        If txtPaidAmount.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblPaidAmount = GetDouble(txtPaidAmount.EditValue)
        End If

        If TxtBalance.Text.Trim <> String.Empty Then
            _MasterRevInFo.dblbalance = GetDouble(TxtBalance.EditValue)
        End If
        _MasterRevInFo.strPayTerm = GetString(glkPaymentTerm.EditValue)
        _MasterRevInFo.strCurrency = GetString(glkCurrency.EditValue)
        _MasterRevInFo.strModUser = goUser.UserID
        ' Creator and modifier are both set to the current user on every build of this record.
        _MasterRevInFo.strCreator = goUser.UserID
        _MasterRevInFo.dtModDate = Date.Parse(Today.ToShortDateString + "  " + Now.ToShortTimeString)
        _MasterRevInFo.strRemark = MemoRemark.Text
        _MasterRevInFo.strReserveCol1 = txtReserveCol1.Text.Trim
        _MasterRevInFo.strReserveCol2 = txtReserveCol2.Text.Trim
        _MasterRevInFo.strReserveCol3 = txtReserveCol3.Text.Trim
        _MasterRevInFo.strReserveCol4 = txtReserveCol4.Text.Trim
        _MasterRevInFo.strReserveCol5 = txtReserveCol5.Text.Trim
        _MasterRevInFo.strReserveCol6 = txtReserveCol6.Text.Trim
        _MasterRevInFo.strReserveCol7 = txtReserveCol7.Text.Trim
        _MasterRevInFo.strReserveCol8 = txtReserveCol8.Text.Trim

        ' Reserve dates are only set when the picker holds a value, and they take the current time
        ' like the transaction date.
        If GetString(dtpReserveCol9.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol9 = Date.Parse(dtpReserveCol9.DateTime.ToShortDateString + "  " + Now.ToShortTimeString())
        End If

        If GetString(dtpReserveCol10.EditValue).Trim <> String.Empty Then
            _MasterRevInFo.dtReserveCol10 = Date.Parse(dtpReserveCol10.DateTime.ToShortDateString + "  " + Now.ToShortTimeString())
        End If


        _MasterRevInFo.dblReservecol11 = GetDouble(spnReserveCol11.Value.ToString)
        _MasterRevInFo.dblReservecol12 = GetDouble(spnReserveCol12.Value.ToString)
        _MasterRevInFo.dblReservecol13 = GetDouble(spnReserveCol13.Value.ToString)
        _MasterRevInFo.dblReservecol14 = GetDouble(spnReserveCol14.Value.ToString)
        _MasterRevInFo.strReserveCol15 = MemoReserveCol15.Text
        _MasterRevInFo.intCompanyID = goAppInfo.intCompanyID
        _MasterRevInFo.Repost = False


        ' Repost is True only in Edit mode, so a record built in any other mode carries False.
        If m_ScreenMode = ScreenMode.Edit Then
            _MasterRevInFo.Repost = True
        End If

    End Sub

#End Region


    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged

        ' Only invoice amount edits change the bill total, so other columns skip the
        ' recalculation.
        If e.Column.FieldName = COL_DTL_INV_AMOUNT Then
            Call Cal_Line_Total()
        End If

    End Sub


    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit

        ' Invoice amount and more-description cells get their own repository editors, and every
        ' other column keeps its default editor.
        If Not e.Column Is Nothing Then
            Select Case e.Column.FieldName

                Case COL_DTL_INV_AMOUNT
                    e.RepositoryItem = RepTextEdit

                Case COL_DTL_MOREDESC
                    e.RepositoryItem = RepMoreDesc

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Checks a typed invoice amount before the grid commits it. Blank or non-numeric input passes
    ''' without any check here.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        Dim dblNewAmt As Double, strInvNo As String
        Dim dblOldAmt As Double
        Dim intIdx As Integer

        If Not gv.FocusedColumn Is Nothing Then

            If gv.FocusedColumn.FieldName = COL_DTL_INV_AMOUNT Then

                If Not e.Value Is Nothing AndAlso e.Value.ToString.Trim <> String.Empty Then

                    If IsNumeric(e.Value) Then

                        If GetDouble(e.Value) < 0 Then
                            e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                            e.Valid = False
                        End If

                        ' The supplier invoice amount of the focused row is the ceiling, and it is
                        ' also quoted in the error text.
                        dblOldAmt = GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, COL_DTL_SUPP_INV_AMT))

                        dblNewAmt = CDbl(e.Value)
                        strInvNo = GetString(gv.GetRowCellValue(gv.FocusedRowHandle, COL_DTL_INV_NO))
                        ' Adds the invoice amounts of every other row with the same invoice
                        ' number, so lines split from one invoice are checked together. For
                        ' example, with a ceiling of 100 and another row holding 60, typing 50
                        ' gives 110 and is rejected, while typing 40 gives exactly 100 and is
                        ' accepted because the test is strictly greater.
                        For intIdx = 0 To gv.RowCount - 1
                            If intIdx <> gv.FocusedRowHandle Then
                                If gv.GetRowCellValue(intIdx, COL_DTL_INV_NO).ToString.Trim.Equals(strInvNo) Then
                                    dblNewAmt = dblNewAmt + GetDouble(gv.GetRowCellValue(intIdx, COL_DTL_INV_AMOUNT))
                                End If
                            End If
                        Next

                        If GetDouble(dblNewAmt) > GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, COL_DTL_SUPP_INV_AMT)) Then
                            e.ErrorText = "Total Invoice Amount: " & strInvNo & " Must less than Supplier Invoice Amount: " & dblOldAmt.ToString & " as same Invoice No. "
                            e.Valid = False

                        End If


                    End If

                End If


            End If

        End If

    End Sub

#Region "Calculation Method"


    Protected Sub Cal_Line_Total()
        CalculateNetAmount()
    End Sub

    Protected Sub CalculateNetAmount()
        Dim dblPayAmount As Double
        Dim dblPaidAmount As Double
        Dim dblBalance As Double

        ' PostEditor commits the value still in the active editor, so the summary below includes
        ' the cell being edited.
        gv.PostEditor()

        If gv.RowCount > 0 Then
            gv.UpdateTotalSummary()
        End If

        dblPayAmount = 0.0
        If gv.RowCount > 0 Then
            ' The bill amount is the summary value of the invoice amount column. With no rows it
            ' stays 0.
            dblPayAmount = GetDouble(gv.Columns(COL_DTL_INV_AMOUNT).SummaryItem.SummaryValue)
        End If

        dblPaidAmount = 0.0
        If txtPaidAmount.Text.Trim <> String.Empty Then
            dblPaidAmount = GetDouble(txtPaidAmount.Text)
        End If

        dblBalance = 0.0
        dblPayAmount = dblPayAmount
        ' The balance is bill minus paid. For example, a bill of 250 and 100 paid gives 150, and
        ' an empty grid with 100 paid gives -100.
        dblBalance = dblPayAmount - dblPaidAmount

        ' These texts are later read back by GetDouble when the master record is built, so the two
        ' routines must agree on the number format.
        txtBillAmount.Text = dblPayAmount.ToString
        TxtBalance.Text = dblBalance.ToString

    End Sub

#End Region

#Region "UI Ctrl method"

    Protected Sub ClearReserveColValue()
        txtReserveCol1.Text = ""
        txtReserveCol2.Text = ""
        txtReserveCol3.Text = ""
        txtReserveCol4.Text = ""
        txtReserveCol5.Text = ""
        txtReserveCol6.Text = ""
        txtReserveCol7.Text = ""
        txtReserveCol8.Text = ""

        dtpReserveCol9.Text = String.Empty
        ' Unlike reserve column 9, column 10 is reset to today's date in UsaIsoFullDateMask format
        ' rather than blank.
        dtpReserveCol10.Text = Format(Today, UsaIsoFullDateMask)

        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub

    Protected Sub ClearSupplierInfo()

        glkSupplier.EditValue = Nothing
        glkSupplier.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtSuppTelNo.Text = String.Empty
        MemoAddress.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        ChkShipSameBill.Checked = False

        ' Transaction number, revision, status and date are cleared too, so the form looks like a
        ' new bill.
        txtTxnNo.Text = String.Empty
        txtRevision.Text = String.Empty
        ' Drops the cached supplier dataset along with the on-screen supplier fields.
        m_dsSupplier = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

#End Region

    Private Sub glkPO_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles glkPO.EditValueChanged
        ' The blank check also stops this handler from acting again when the picker is emptied
        ' below, which raises the event once more.
        If Not glkPO.EditValue Is Nothing AndAlso glkPO.EditValue.ToString.Trim <> String.Empty Then
            ' Appends the chosen PO's lines to the grid; its checks and its line read take the PO
            ' number.
            AddRecordIntoGrid(glkPO.EditValue.ToString)
            ' Emptying the picker makes it a one-shot chooser, so the same PO can be picked again
            ' to trigger another add.
            glkPO.EditValue = Nothing
            glkPO.EditValue = String.Empty
        End If
    End Sub
End Class

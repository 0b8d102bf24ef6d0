' Spreads a typed payment amount across the grid's outstanding bills in grid row order, then
' recomputes the form's totals from the grid column summaries. Fill_Pay_Amount resets the detail
' rows, allocates txtPayAmt row by row, refreshes summaries and calls CalculateNetAmount, which
' fills the total bill, net pay, balance and credit fields. The two Clear methods reset the
' reserve fields and the supplier and payment header fields.
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Header data set for the payment; ClearSupplierInfo drops it by setting it to Nothing.
    ''' </summary>
    Private m_dsPurchasePayment As DataSet

    Protected Sub Fill_Pay_Amount()

        ' Any row flagged Overridden triggers a confirmation, because the reset loop below
        ' overwrites manually edited PayAmount values with ComputeAmount.
        Dim _IsOverridden As Boolean = False

        For _index As Integer = 0 To gv.RowCount - 1

            If CBool(gv.GetRowCellValue(_index, "Overridden")) Then
                _IsOverridden = True
                Exit For
            End If

        Next

        If _IsOverridden Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Value has been changed manually, are you sure you want to proceed?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If


        Dim _dRowPurchasePayment As DataRow
        Dim _PayAmount As Double
        Dim _OutstandingBalance As Double
        Dim _NetAmount As Double
        Dim _NetBalance As Double
        Dim _TotalBillAmount As Double
        Dim _NetAmountCompare As Double
        Dim _Attention As String
        Dim _Overpayment As Boolean
        Dim _Balance As Double

        _TotalBillAmount = 0
        _OutstandingBalance = 0
        _NetAmount = 0
        _NetBalance = 0
        _NetAmountCompare = 0
        _Attention = String.Empty
        _Overpayment = False

        ' Every non-deleted detail row is reset before allocation; deleted rows are skipped
        ' because reading their items throws.
        For Each _dRowPurchasePayment In m_dsPurchasePaymentDetail.Tables(0).Rows
            If _dRowPurchasePayment.RowState <> DataRowState.Deleted Then
                _dRowPurchasePayment.Item("Select") = False
                _dRowPurchasePayment.Item("AmtToPay") = DBNull.Value
                _dRowPurchasePayment.Item("PayAmount") = _dRowPurchasePayment.Item("ComputeAmount")
            End If
        Next

        _PayAmount = GetDouble(txtPayAmt.EditValue)

        ' Rows with no positive OutstandingBal are skipped and keep their reset values.
        For _index As Integer = 0 To gv.RowCount - 1

            If GetDouble(gv.GetRowCellValue(_index, "OutstandingBal")) > 0 Then

                ' Each term is rounded to pdAmount decimals. Example: remaining 100,
                ' KO_LatestBalance 400, OutstandingBal 250 gives 100 - 400 + 250 = -50, so the
                ' Else branch takes the last partial payment.
                If Math.Round(_PayAmount, pdAmount) - _
                    Math.Round((GetDouble(gv.GetRowCellValue(_index, "KO_LatestBalance"))), pdAmount) + _
                    Math.Round(GetDouble(gv.GetRowCellValue(_index, "OutstandingBal")), pdAmount) > 0 Then

                    ' Branch where the remaining amount covers the row: it is paid up to its
                    ' adjusted bill less the amount already paid, and any PayAmtChange is cleared.
                    gv.GetDataRow(_index)("PayAmount") = _
                        (Math.Round(GetDouble((gv.GetRowCellValue(_index, "Adj_BillAmount"))), pdAmount) - _
                         Math.Round((GetDouble(gv.GetRowCellValue(_index, "PA_PayAmt"))), pdAmount))

                    gv.GetDataRow(_index)("PayAmtChange") = 0

                    gv.GetDataRow(_index)("Select") = True

                    ' The deduction reads back the value just stored through the grid, so the
                    ' remaining amount matches the stored row value.
                    _PayAmount = _PayAmount - _
                        Math.Round(GetDouble((gv.GetRowCellValue(_index, "PayAmount"))), pdAmount)
                Else

                    ' Remaining amount is recorded in AmtToPay, the row's PayAmount is reduced by
                    ' KO_LatestBalance, and allocation stops; later rows keep their reset values.
                    gv.GetDataRow(_index)("AmtToPay") = _PayAmount

                    gv.GetDataRow(_index)("PayAmount") = _
                        GetDouble(gv.GetRowCellValue(_index, "adj_billamount")) - _
                        GetDouble(gv.GetRowCellValue(_index, "PA_PayAmt")) - _
                        GetDouble(gv.GetRowCellValue(_index, "KO_LatestBalance"))

                    gv.GetDataRow(_index)("Select") = True

                    _PayAmount = 0
                    Exit For

                End If

            End If
        Next

        ' Summaries must be refreshed before CalculateNetAmount and the check below read
        ' SummaryValue.
        If gv.RowCount > 0 Then
            gv.UpdateTotalSummary()
        End If

        CalculateNetAmount()

        ' Only when no balance is left: if the entered amount exceeds the PayAmount total minus
        ' the AmtToPay total, an alert is shown; the allocation already written stays in the rows.
        If GetDouble(((txtBalance.EditValue))) = 0 Then
            _Balance = GetDouble((gv.Columns("PayAmount").SummaryItem.SummaryValue)) - GetDouble(gv.Columns("AmtToPay").SummaryItem.SummaryValue)
            If GetDouble(((txtPayAmt.EditValue))) - _Balance > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Alert! Payment Amount is more than outstanding amount.", My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Does nothing when the grid is empty, so the total fields keep their earlier values.
    ''' </summary>
    Protected Sub CalculateNetAmount()

        If gv.RowCount > 0 Then
            gv.UpdateTotalSummary()

            Dim _NetAmountCompare As Double
            Dim _NetBalance As Double
            Dim _NetAmount2 As Double
            Dim _PayAmount As Double
            Dim _TotalBillAmount As Double = 0
            _PayAmount = 0
            Dim _NetAmount As Double = 0
            _NetBalance = 0
            _NetAmount2 = 0

            ' Net pay is the sum of the PayAmtChange and PayAmount column totals.
            _NetAmount = (GetDouble(gv.Columns("PayAmtChange").SummaryItem.SummaryValue)) + _
            (GetDouble(gv.Columns("PayAmount").SummaryItem.SummaryValue))

            _TotalBillAmount = GetDouble(gv.Columns("KO_LatestBalance").SummaryItem.SummaryValue)

            _PayAmount = GetDouble(txtPayAmt.EditValue)

            txtTotalBillAmount.EditValue = _TotalBillAmount
            txtPayAmount.EditValue = _NetAmount

            _NetAmountCompare = 0

            _NetAmountCompare = GetDouble(gv.Columns("OutstandingBal").SummaryItem.SummaryValue)

            ' A negative outstanding total is shown as credit and the balance as zero, e.g. -75
            ' gives credit 75 and balance "0".
            If _NetAmountCompare < 0 Then
                txtCredit.EditValue = Math.Abs(_NetAmountCompare)
                _NetAmountCompare = 0
            End If

            txtBalance.Text = _NetAmountCompare.ToString

        End If

    End Sub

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
        ' Unlike column 9, which is emptied, column 10 is reset to today's date in
        ' _FormatStringDateViewing format.
        dtpReserveCol10.Text = Format(Today, _FormatStringDateViewing)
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

        txtChequeRefNo.EditValue = String.Empty

        txtVoucherNo.EditValue = String.Empty

        txtFaxNo.Text = String.Empty

        txtSuppTelNo.Text = String.Empty

        MemoAddress.Text = String.Empty

        glkPaymentType.EditValue = Nothing
        glkPaymentType.EditValue = String.Empty
        ' The ProcessNewValue handler is detached while the edit style changes and reattached
        ' after, leaving exactly one subscription.
        RemoveHandler glkPaymentType.ProcessNewValue, AddressOf glkPaymentType_ProcessNewValue
        glkPaymentType.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkPaymentType.ProcessNewValue, AddressOf glkPaymentType_ProcessNewValue

        glkBankName.EditValue = Nothing
        glkBankName.EditValue = String.Empty
        ' Same detach, style reset and reattach pattern as the payment type lookup above.
        RemoveHandler glkBankName.ProcessNewValue, AddressOf glkBankName_ProcessNewValue
        glkBankName.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkBankName.ProcessNewValue, AddressOf glkBankName_ProcessNewValue

        txtTxnNo.Text = String.Empty
        txtRevision.Text = String.Empty

        ' Drops the header data set and resets status and transaction date, so the form starts a
        ' new entry.
        m_dsPurchasePayment = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

End Class

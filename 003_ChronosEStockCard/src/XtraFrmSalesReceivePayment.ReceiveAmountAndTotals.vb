' Spreads the amount typed into the receive box across the rows of the grid, in the view's row
' order, checking each row that receives money and setting its write-off amount.
' Cal_Receive_Amount does the spreading and then calls CalculateNetAmount. CalculateNetAmount
' reads the grid's column summaries to show the total due and the net amount left after the
' write-offs and the less-credit box. Other helpers reset the reserve fields and the customer and
' payment inputs, and make the customer controls editable. All of them work on the form's shared
' grid view and editors.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.SqlClient
Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds a data set that ClearCustomerInfo drops by setting it to Nothing.
    ''' </summary>
    Dim bpu As DataSet
    ''' <summary>
    ''' Allocates greedily, so rows take money in order until the receive amount runs out. Example:
    ''' receive 500. Row 1 has paid, deposit and adjustment summing to 100 and a customer amount of
    ''' 300, so it gets 300 and 200 remains. Row 2 sums to 250, so 200 minus 250 is below zero and
    ''' it gets the remaining 200. Row 3 finds nothing left and gets 0, unchecked.
    ''' </summary>
    Protected Sub Cal_Receive_Amount()
        Dim dblprevious_paid_Amount As Double = 0
        Dim dblAdjusting_Cost_Rem As Double = 0
        Dim dblGrand_Amount_Rem As Double = 0
        Dim dblavailable_Credit_Amount_Rem As Double = 0
        Dim dblDeposit_Amount_Rem As Double = 0
        Dim dblprevious_paid_Amount_Rem As Double = 0
        Dim dblAdjusting_Cost As Double = 0
        Dim dblGrand_Amount As Double = 0
        Dim dblDeposit_Amount As Double = 0
        ' Every row starts unchecked with a zero write-off before the amount is spread.
        For i As Integer = 0 To gv.RowCount - 1
            gv.GetDataRow(i).Item(ColumnName.CHECK_BOX) = False
            gv.GetDataRow(i).Item(ColumnName.WRITE_OFF_AMOUNT) = 0
        Next
        ' Running remainder that each row below draws down.
        Dim dblReceive_Amount_Rem As Double = Common.GetDouble(txtReceiveAmt.EditValue)
        For j As Integer = 0 To gv.RowCount - 1

            If gv.GetRowCellValue(j, ColumnName.TOTAL_DEPOSIT).ToString <> String.Empty Then
                dblDeposit_Amount = Common.GetDouble(gv.GetRowCellValue(j, ColumnName.TOTAL_DEPOSIT))
            End If
            If gv.GetRowCellValue(j, ColumnName.TOTAL_PAID_AMOUNT).ToString <> String.Empty Then
                dblprevious_paid_Amount = Common.GetDouble(gv.GetRowCellValue(j, ColumnName.TOTAL_PAID_AMOUNT))
            End If
            If gv.GetRowCellValue(j, ColumnName.ADJUSTMENTCOST).ToString <> String.Empty Then
                dblAdjusting_Cost = Common.GetDouble(gv.GetRowCellValue(j, ColumnName.ADJUSTMENTCOST))
            End If
            ' The branches below compare the remainder with the row's paid, deposit and adjustment
            ' sum, not with its customer amount. Only the first branch caps the write-off at the
            ' customer amount.
            If dblReceive_Amount_Rem > 0 Then
                If dblReceive_Amount_Rem - (dblprevious_paid_Amount + dblDeposit_Amount + dblAdjusting_Cost) > 0 Then
                    ' The row takes its customer amount, or what remains if that is less, and only
                    ' that amount is taken off what remains.
                    gv.GetDataRow(j).Item(ColumnName.WRITE_OFF_AMOUNT) = Math.Min(dblReceive_Amount_Rem, Common.GetDouble(gv.GetDataRow(j).Item(ColumnName.TOTAL_CUSTOMER_AMOUNT)))
                    gv.GetDataRow(j).Item(ColumnName.CHECK_BOX) = True
                    dblReceive_Amount_Rem = dblReceive_Amount_Rem - Common.GetDouble(gv.GetDataRow(j).Item(ColumnName.WRITE_OFF_AMOUNT))
                ElseIf dblReceive_Amount_Rem - (dblprevious_paid_Amount + dblDeposit_Amount + dblAdjusting_Cost) = 0 Then
                    gv.GetDataRow(j).Item(ColumnName.WRITE_OFF_AMOUNT) = dblReceive_Amount_Rem
                    gv.GetDataRow(j).Item(ColumnName.CHECK_BOX) = True
                    dblReceive_Amount_Rem = 0
                ElseIf dblReceive_Amount_Rem - (dblprevious_paid_Amount + dblDeposit_Amount + dblAdjusting_Cost) < 0 Then
                    gv.GetDataRow(j).Item(ColumnName.WRITE_OFF_AMOUNT) = dblReceive_Amount_Rem
                    gv.GetDataRow(j).Item(ColumnName.CHECK_BOX) = True
                    dblReceive_Amount_Rem = 0
                End If
            Else
                ' Once the remainder is spent, later rows are cleared and unchecked.
                gv.GetDataRow(j).Item(ColumnName.WRITE_OFF_AMOUNT) = 0
                gv.GetDataRow(j).Item(ColumnName.CHECK_BOX) = False
            End If
        Next
        ' Totals are refreshed here so the net amount reflects the write-offs just written.
        CalculateNetAmount()
    End Sub

    Protected Sub CalculateNetAmount()
        If gv.RowCount > 0 Then
            ' Recomputes the footer summaries so the values read below include the write-offs set
            ' by Cal_Receive_Amount. With no rows, due and write-off stay zero.
            gv.UpdateTotalSummary()
        End If
        Dim dblTotalDueAMount As Double
        dblTotalDueAMount = 0
        If gv.RowCount > 0 Then
            dblTotalDueAMount = Common.GetDouble(gv.Columns(ColumnName.TOTAL_CUSTOMER_AMOUNT).SummaryItem.SummaryValue)
        End If
        Dim dblTotalWriteOffAmount As Double
        dblTotalWriteOffAmount = 0
        If gv.RowCount > 0 Then
            dblTotalWriteOffAmount = Common.GetDouble(gv.Columns(ColumnName.WRITE_OFF_AMOUNT).SummaryItem.SummaryValue)
        End If
        Dim dblLessCredit As Double

        dblLessCredit = 0
        If txtLessCredit.Text.Trim <> String.Empty Then
            dblLessCredit = Common.GetDouble(txtLessCredit.EditValue)
        End If
        Dim dblNetAmount As Double = 0
        ' Example: due 800, write-off 500 and less credit 100 give 200. With less credit 400 the
        ' result is -100, which is floored to 0.
        dblNetAmount = dblTotalDueAMount - dblTotalWriteOffAmount - dblLessCredit
        If dblNetAmount < 0 Then dblNetAmount = 0

        txtNetAmount.Text = dblNetAmount.ToString
        txtDueAmt.Text = dblTotalDueAMount.ToString
    End Sub

    Private Sub txtLessCredit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLessCredit.TextChanged
    End Sub


    ''' <summary>
    ''' Blanks text reserves 1 to 8, spin reserves 11 to 14 and memo reserve 15.
    ''' </summary>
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
        ' This date is reset to today in the short date format, while reserve date 9 above
        ' is left blank.
        dtpReserveCol10.Text = Format(Today(), PI_SHORT_DATE_FORMAT)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub

    Protected Sub EnableOrDisableIfSONOExists()

        Dim enable As Boolean
        ' enable is set to True with no condition, so this always makes every control below
        ' editable.
        enable = True

        glkCustomer.Enabled = enable
        cmdCustomerFilter.Enabled = enable
        cboAttentionTo.Enabled = enable
        txtCustTelNo.Enabled = enable
        txtFaxNo.Enabled = enable
        MemoBillTo.Enabled = enable
        glkPayType.Enabled = enable
        glkBankName.Enabled = enable
        txtCheqRefNo.Enabled = enable

    End Sub
    ''' <summary>
    ''' Puts the customer, payment and transaction inputs back to an empty state for a new entry,
    ''' with today's date.
    ''' </summary>
    Protected Sub ClearCustomerInfo()
        ' Each lookup is set to Nothing and then to an empty string, so it ends holding an empty
        ' string.
        glkCustomer.EditValue = Nothing
        glkCustomer.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBillTo.Text = String.Empty
        txtCheqRefNo.Text = String.Empty
        glkPayType.EditValue = Nothing
        glkPayType.EditValue = String.Empty
        ' The ProcessNewValue handler is detached while the text edit style is set back to
        ' Standard and then attached again, which leaves the net number of subscriptions
        ' unchanged.
        RemoveHandler glkPayType.ProcessNewValue, AddressOf glkPayType_ProcessNewValue
        glkPayType.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkPayType.ProcessNewValue, AddressOf glkPayType_ProcessNewValue
        glkBankName.EditValue = Nothing
        glkBankName.EditValue = String.Empty
        RemoveHandler glkBankName.ProcessNewValue, AddressOf glkBankName_ProcessNewValue
        glkBankName.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkBankName.ProcessNewValue, AddressOf glkBankName_ProcessNewValue
        txtReceiveAmt.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtRevision.Text = String.Empty
        bpu = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today()
    End Sub


End Class

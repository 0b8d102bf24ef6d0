' Handles editing in the invoice line grid and keeps the line and document totals in step. When a
' quantity, price, discount or UOM cell changes, gv_CellValueChanged may reload the price for the
' new UOM and then calls Cal_Line_Total. Cal_Line_Total writes tax and totals on the focused row
' and, when it does, calls CalculateNetAmount. CalculateNetAmount rebuilds the header net amount
' from the grid summary plus delivery, deposit and received amounts. Editor validation checks
' delivery quantities against the linked sales order and stores blank contracts as DBNull; the
' other helpers reset header fields, lock customer fields and filter a UOM lookup.
Imports Chronos.Std3
Imports Chronos.SharedSetting
Imports Chronos.StdClass
Imports Chronos.SalesModule
Imports Chronos.EStockCard.Common
Imports Common = Chronos.EStockCard.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports eStockCardCustomReport
Imports Chronos.Std3.Localization

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form-level DataSet; the only thing this file does with it is clear it in ClearCustomerInfo.
    ''' </summary>
    Dim dsData As DataSet

    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged
        ' Only these five columns start a recalculation; edits to other columns, such as delivery
        ' quantity or tax scheme, leave the totals as they are.
        If e.Column.FieldName = csFieldColumn.FieldColumn_Quantity Or e.Column.FieldName = csFieldColumn.FieldColumn_RefPrice Or _
        e.Column.FieldName = csFieldColumn.FieldColumn_SOPrice Or e.Column.FieldName = csFieldColumn.FieldColumn_Discount Or _
        e.Column.FieldName = csFieldColumn.FieldColumn_UOM Then

            If e.Column.FieldName = csFieldColumn.FieldColumn_Quantity Then
                ' Only numeric, non-blank quantities are range-checked; zero or below is rejected,
                ' while blank or non-numeric text falls through to the normal recalculation at the
                ' end.
                If IsNumeric(e.Value) Then
                    If e.Value.ToString().Trim() <> String.Empty Then
                        If GetDouble(e.Value) <= 0 Then
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, _
                            My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Line totals are recalculated after the rejected quantity is
                            ' replaced with DBNull. The method then exits without the shared
                            ' recalculation below.
                            gv.GetDataRow(e.RowHandle)(csFieldColumn.FieldColumn_Quantity) = DBNull.Value
                            Cal_Line_Total()
                            gv.RefreshRow(e.RowHandle)
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf e.Column.FieldName = csFieldColumn.FieldColumn_UOM Then

                ' The price reload is keyed by customer, so it is skipped until a customer is
                ' selected and the old price is kept.
                If GetString(glkCustomer.EditValue).Trim() <> String.Empty Then
                    UpdatePriceWhenChangedUOM(e.RowHandle)
                End If

            End If
            ' Cal_Line_Total reads the focused row rather than e.RowHandle, so it relies on the
            ' edited row being the focused one.
            Cal_Line_Total()
        End If

    End Sub

    ''' <summary>
    ''' Looks up sales detail rows for the row's item code, the selected customer and the row's
    ''' location, and copies a matching price onto the row. Single quotes in the item code are
    ''' doubled so the code can sit inside the SQL string literal.
    ''' </summary>
    Protected Sub UpdatePriceWhenChangedUOM(rowhandle As Integer)

        If gv.IsValidRowHandle(rowhandle) Then
            Dim clsSO As New clsNewSalesInvoice(_param.g_DBSetting)
            Dim ds As DataSet = clsSO.GetSalesInvoiceDetailsByItemCodeByCustomer(_param.m_UserGroupID, "SELECT * FROM " & tbSalesDtlName & " WHERE " & _
                                                             tbSODfn.FieldName.ItemCode & " = '" & gv.GetRowCellValue(rowhandle, csFieldColumn.FieldColumn_ItemCode).ToString().Replace("'", "''") & "'", glkCustomer.EditValue.ToString(), gv.GetRowCellValue(rowhandle, csFieldColumn.FieldColumn_LocationCode).ToString())

            ' When the query returns no table or no rows, nothing changes and the row keeps its
            ' old price.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then

                    For Each row As DataRow In ds.Tables(0).Rows

                        If row.RowState <> DataRowState.Deleted Then

                            ' The loop visits every grid row, but only i = rowhandle can pass the
                            ' test, so only the edited row is written.
                            For i As Integer = 0 To gv.RowCount - 1

                                If i = rowhandle AndAlso _
                                gv.GetRowCellValue(i, csFieldColumn.FieldColumn_LocationCode).ToString().Equals(row(tbSODfn.FieldName.LocationCode).ToString()) AndAlso _
                                gv.GetRowCellValue(i, csFieldColumn.FieldColumn_UOM).ToString().Equals(row(tbSODfn.FieldName.UOM).ToString()) Then
                                    ' The price goes to the edited row and the currency
                                    ' conversion runs on that row when it matches the location
                                    ' and UOM. When several returned rows match, the last one's
                                    ' price stays.
                                    gv.GetDataRow(rowhandle)(csFieldColumn.FieldColumn_SOPrice) = row(tbSODfn.FieldName.Price)
                                    ' The conversion uses the header currency; calling ToString on
                                    ' glkCurrency.EditValue needs a currency to be set.
                                    SalesComm.ConvertPriceToSellingCurrency(_param.g_DBSetting, glkCurrency.EditValue.ToString(), gv.GetDataRow(i), _param.g_CurrentCurr, _param.m_UserGroupID)
                                End If

                            Next

                        End If

                    Next
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before an edited value is committed; setting e.Valid to False keeps the editor open and
    ''' shows e.ErrorText.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor

        If gv.FocusedColumn Is Nothing = False AndAlso gv.FocusedColumn.FieldName = csFieldColumn.FieldColumn_DeliveryQty Then
            If e.Value Is Nothing = False Then
                If e.Value.ToString.Trim <> String.Empty Then
                    If IsNumeric(e.Value) = True Then
                        ' A negative value fails here and skips the check below. Zero passes both
                        ' checks because the over-invoice check only runs for values above zero.
                        If GetDouble(e.Value) < 0 Then
                            e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                            e.Valid = False
                        End If
                        If CDbl(e.Value) > 0 Then
                            If txtSoNo.Text.Trim() <> String.Empty Then
                                ' The sales order check only runs when a sales order number is
                                ' filled in; a revision result of -1 skips it.
                                Dim latestRevisionNo As Integer = clsNewSalesOrder.GetLatestRevisioNo(_param.g_DBSetting, txtSoNo.Text, _param.m_UserGroupID)

                                ' The value is rejected when IsSalesOrderOverInvoiced returns
                                ' False for this quantity, item code, UOM and latest revision.
                                If latestRevisionNo <> -1 AndAlso Not clsNewSalesOrder.IsSalesOrderOverInvoiced(_param.g_DBSetting, _param.m_UserGroupID, CDbl(e.Value), gv.GetRowCellValue(gv.FocusedRowHandle, csFieldColumn.FieldColumn_ItemCode).ToString(), gv.GetRowCellValue(gv.FocusedRowHandle, csFieldColumn.FieldColumn_UOM).ToString(), latestRevisionNo.ToString()) Then
                                    e.ErrorText = "Overinvoiced is not allow."
                                    e.Valid = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        ElseIf gv.FocusedColumn Is Nothing = False AndAlso gv.FocusedColumn.FieldName = csFieldColumn.FieldColumn_Contract Then
            ' Blank contracts are stored as DBNull; Cal_Line_Total reads both DBNull and empty
            ' text as empty through ToString.
            If e.Value Is Nothing OrElse e.Value.ToString() = String.Empty Then
                e.Value = DBNull.Value
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the focused row's totals. Tax is charged on the discounted amount, at a rate taken
    ''' from the LookupCode column of the row's tax scheme in RepTaxScheme. Example: quantity 4 at
    ''' price 25 gives a gross of 100; a 10 percent discount removes 10; a rate of 6 adds 5.4 tax on
    ''' 90, for a net of 95.4.
    ''' </summary>
    Protected Sub Cal_Line_Total()

        Dim d_Qty As Double = 0
        Dim d_price As Double = 0
        Dim d_Discount As Double = 0
        Dim d_Tax As Double = 0
        Dim d_GrossTotal As Double = 0
        Dim d_NetTotal As Double = 0

        ' Empty or DBNull cells give empty text, so quantity and price stay at 0 and the gross
        ' becomes 0.
        If gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_Quantity).ToString() <> String.Empty Then d_Qty = GetDouble(gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_Quantity))

        If gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_SOPrice).ToString() <> String.Empty Then d_price = GetDouble(gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_SOPrice))

        d_GrossTotal = d_Qty * d_price

        If GetString(gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_DiscountPercentage)) <> String.Empty Then
            d_Discount = GetDouble(gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_DiscountPercentage)) / 100 * d_GrossTotal
        End If

        If gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_TaxSchemeCode).ToString() <> String.Empty Then
            Dim TaxRate As Double = 0

            TaxRate = GetDouble(RepTaxScheme.View.GetRowCellValue(RepTaxScheme.GetIndexByKeyValue(gv.GetFocusedDataRow()(csFieldColumn.FieldColumn_TaxSchemeCode)), csFieldLookup.LookupCode))
            d_Tax = TaxRate / 100 * (d_GrossTotal - d_Discount)

        Else
            ' With no tax scheme the tax amount is cleared right away, even when the totals below
            ' are not written.
            gv.GetDataRow(gv.FocusedRowHandle)(csFieldColumn.FieldColumn_TaxAmount) = DBNull.Value

        End If

        d_NetTotal = d_GrossTotal - d_Discount + d_Tax


        ' Totals are written only when both contract and delivery quantity are filled. Otherwise
        ' the row keeps its earlier tax, amount with tax and line total, and the header is not
        ' recalculated. AmountWithTax and LineTotal receive the same net value, stored as text.
        If gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_Contract).ToString() <> String.Empty And gv.GetFocusedRowCellValue(csFieldColumn.FieldColumn_DeliveryQty).ToString() <> String.Empty Then
            gv.GetDataRow(gv.FocusedRowHandle)(csFieldColumn.FieldColumn_TaxAmount) = d_Tax.ToString()
            gv.GetDataRow(gv.FocusedRowHandle)(csFieldColumn.FieldColumn_AmountWithTax) = d_NetTotal.ToString()
            gv.GetDataRow(gv.FocusedRowHandle)(csFieldColumn.FieldColumn_LineTotal) = d_NetTotal.ToString()

            Me.CalculateNetAmount()
        End If

    End Sub

    ''' <summary>
    ''' The grid total is the AmountWithTax column summary; header tax, delivery charges, deposit
    ''' and received amount are applied to it. NetAmount returns the amount before the received
    ''' amount is subtracted. Example: total 200 and a header rate of 5 give tax 10; with delivery
    ''' 15, deposit 20 and received 50, NetAmount is 205 and txtNetAmount shows 155.
    ''' </summary>
    Protected Sub CalculateNetAmount(Optional ByRef NetAmount As Double = 0)
        If gv.RowCount > 0 Then
            ' The summary is refreshed first so that SummaryValue includes the row values
            ' Cal_Line_Total has just written.
            gv.UpdateTotalSummary()
        End If

        Dim d_Total As Double = 0
        Dim d_Tax As Double = 0
        Dim d_Delivery As Double = 0
        Dim d_Deposit As Double = 0
        Dim d_Total_with_Tax As Double = 0
        Dim ReceiveAmount As Double = 0

        If gv.RowCount > 0 Then
            d_Total = GetDouble(gv.Columns.Item(csFieldColumn.FieldColumn_AmountWithTax).SummaryItem.SummaryValue)
        End If

        d_Tax = 0

        If Not glkTaxScheme.EditValue Is Nothing Then

            If glkTaxScheme.EditValue.ToString.Trim <> String.Empty Then

                Dim index As Integer = glkTaxScheme.Properties.GetIndexByKeyValue(glkTaxScheme.EditValue.ToString())
                If index <> -1 Then

                    ' Header tax is recomputed only when txtNetAmount already has text; otherwise
                    ' the existing txtTxnTaxAmount value stays in place and is used below.
                    If Me.txtNetAmount.Text.Trim() <> String.Empty Then
                        d_Tax = Math.Round(GetDouble(glkTaxScheme.Properties.View.GetRowCellValue(index, csFieldLookup.LookupCode)) * d_Total / 100, _param.palHotkey_Decimal)
                        txtTxnTaxAmount.Text = d_Tax.ToString()
                    End If

                End If
            End If
        End If

        d_Delivery = 0
        If Me.txtDeliveryCharges.Text.Trim() <> String.Empty Then
            d_Delivery = GetDouble(txtDeliveryCharges.EditValue)
        End If

        d_Deposit = 0
        If Me.txtLessDeposit.Text.Trim() <> String.Empty Then
            d_Deposit = GetDouble(txtLessDeposit.EditValue)
        End If

        ReceiveAmount = 0
        ReceiveAmount = GetDouble(txtReceiveAmount.EditValue)

        ' Tax is read back from the text box, so the value shown there, whether just computed,
        ' earlier or typed, is the one used in the net amount.
        d_Tax = GetDouble(txtTxnTaxAmount.EditValue)

        NetAmount = d_Total + d_Tax + d_Delivery - d_Deposit

        ' Only the displayed figure is rounded to palHotkey_Decimal places; NetAmount is returned
        ' unrounded and does not subtract the received amount.
        d_Total_with_Tax = Math.Round(d_Total + d_Tax + d_Delivery - d_Deposit - ReceiveAmount, _param.palHotkey_Decimal)

        txtNetAmount.Text = d_Total_with_Tax.ToString()


    End Sub

    ''' <summary>
    ''' Fires on each text change, so the net amount follows every keystroke in the delivery charges
    ''' field.
    ''' </summary>
    Private Sub txtDeliveryCharges_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeliveryCharges.TextChanged
        Me.CalculateNetAmount()
    End Sub

    Private Sub txtLessDeposit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLessDeposit.TextChanged
        Me.CalculateNetAmount()
    End Sub

    ''' <summary>
    ''' Resets the fifteen reserve fields to blank, except reserve column 10, which is set to
    ''' today's date in the server date format.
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
        dtpReserveCol10.Text = Format(Today, _param.g_ServerDateFormat)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub

    ''' <summary>
    ''' Customer-related fields are enabled only when no sales order number is entered and NoLock is
    ''' True; a sales order number locks them whatever NoLock is.
    ''' </summary>
    Protected Sub EnableOrDisableIfSONOExists(ByVal NoLock As Boolean)

        Dim Enable As Boolean = True
        If txtSoNo.Text.Trim <> String.Empty Then
            Enable = False
        End If

        If Enable = True Then
            Enable = NoLock 'check NO LOCK
        End If

        glkCustomer.Enabled = Enable
        cmdCustomerFilter.Enabled = Enable
        cboAttentionTo.Enabled = Enable
        txtCustTelNo.Enabled = Enable
        txtFaxNo.Enabled = Enable
        MemoBillTo.Enabled = Enable
        txtCustPo.Enabled = Enable
        glkPaymentTerm.Enabled = Enable
        glkSalesInCharge.Enabled = Enable
        ChkShipSameBill.Enabled = Enable
        glkCurrency.Enabled = Enable

    End Sub

    ''' <summary>
    ''' Each lookup is set to Nothing and then to an empty string, so it ends with an empty key.
    ''' Currency ends on the current currency, the transaction date on today, and the form-level
    ''' DataSet is released.
    ''' </summary>
    Protected Sub ClearCustomerInfo()
        glkCustomer.EditValue = Nothing
        glkCustomer.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBillTo.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = Nothing
        glkSalesInCharge.EditValue = String.Empty
        ' The ProcessNewValue handler is detached while the text edit style changes and is
        ' attached again afterwards.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        glkSalesInCharge.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue

        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        glkCurrency.EditValue = _param.g_CurrentCurr
        ChkShipSameBill.Checked = False
        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtSoNo.Text = String.Empty
        txtRevision.Text = String.Empty
        dsData = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

    ''' <summary>
    ''' When the sender is a grid lookup backed by an XPServerCollectionSource, that source is
    ''' reloaded. The method then requires a customer and a currency, checking the customer first,
    ''' and shows an error and focuses the first one that is missing.
    ''' </summary>
    Private Sub CusFilter_refresh(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is GridLookUpEdit Then
            If (TryCast(sender, GridLookUpEdit).Properties.DataSource Is Nothing = False) Then
                If TypeOf (TryCast(sender, GridLookUpEdit).Properties.DataSource) Is DevExpress.Xpo.XPServerCollectionSource Then
                    CType(CType(sender, GridLookUpEdit).Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
                End If
            End If
        End If

        If glkCustomer.EditValue Is Nothing OrElse glkCustomer.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Exit Sub
        End If

        If glkCurrency.EditValue Is Nothing OrElse glkCurrency.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Filters the UOM lookup's view to the item code of the given row, with FixQuote applied to
    ''' the code; the variable named strCustCodeOfSelectedRow holds that item code. A blank item
    ''' code or an invalid row handle leaves the previous filter in place.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As Repository.RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)

        Try
            Dim strCustCodeOfSelectedRow As String = String.Empty

            ' An IndexOutOfRangeException raised inside this block is caught and ignored, so the
            ' filter stays as it was.
            If gv.RowCount > 0 AndAlso gv.IsValidRowHandle(Rowhandle) Then
                strCustCodeOfSelectedRow = gv.GetRowCellValue(Rowhandle, csFieldColumn.FieldColumn_ItemCode).ToString().Trim()

                If Not strCustCodeOfSelectedRow.Trim().Equals(String.Empty) Then
                    RepSender.View.ActiveFilterString = " (" & csFieldColumn.FieldColumn_ItemCode & " = '" & FixQuote(strCustCodeOfSelectedRow).Trim() & "') "
                End If

            End If
        Catch ex As System.IndexOutOfRangeException

        End Try

    End Sub
End Class

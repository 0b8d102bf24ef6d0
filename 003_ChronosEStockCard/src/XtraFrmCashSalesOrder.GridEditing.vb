' Grid editing for the cash sales order form: it picks a cell editor for each line column,
' prepares UOM choices before a UOM cell opens, and calls Cal_Line_Total after any quantity,
' price, discount, tax or UOM change. A changed UOM reprices the line for the chosen customer. A
' unit price above the line's original price can be matched to an existing tax scheme, or a new
' scheme is created. A lower price stores the percentage drop directly on the row. Items picked in
' glkItem are added as grid lines. The clear routines reset the header and the reserve fields.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only data rows (non-negative handles) get custom editors. Group rows and other special rows,
    ''' which have negative handles, and columns not listed here keep their default editors.
    ''' </summary>
    Private Sub gv_CustomRowCellEdit(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        If (e.RowHandle >= 0 AndAlso e.Column IsNot Nothing) Then
            If e.Column.FieldName = "ItemDesc" Then
                e.RepositoryItem = gc.RepositoryItems("RepLookUpItemCode")
            ElseIf e.Column.FieldName = "UOM" Then
                e.RepositoryItem = gc.RepositoryItems("RepLookUpUOM")
            ElseIf e.Column.FieldName = "Command" Then
                e.RepositoryItem = RepcmdDelete
            ElseIf e.Column.FieldName = "Qty" Then
                e.RepositoryItem = RepTextEdit
            ElseIf e.Column.FieldName = "MoreDesc" Then
                e.RepositoryItem = RepMoreDesc

            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs before an editor opens. For the UOM column, the row's item code is passed to
    ''' AddUOMIntoHashTbl, and RepUOM is then filtered for the focused row, so the list matches that
    ''' line's item. A blank item skips the hash-table step but still applies the filter.
    ''' </summary>
    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        If gv.IsValidRowHandle(gv.FocusedRowHandle) AndAlso Not gv.FocusedColumn Is Nothing Then
            If gv.FocusedColumn Is gv.Columns("UOM") Then
                If Not gv.GetRowCellValue(gv.FocusedRowHandle, "ItemDesc").ToString.Trim = String.Empty Then
                    Call AddUOMIntoHashTbl(gv.GetRowCellValue(gv.FocusedRowHandle, "ItemDesc").ToString.Trim)
                End If
                SetUOMFilterForSelectedRow(RepUOM, gv.FocusedRowHandle)

            End If
        End If

    End Sub


    ''' <summary>
    ''' Fires after a value is committed. Only the listed pricing columns trigger work, and every
    ''' path through it calls Cal_Line_Total.
    ''' </summary>
    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged

        If e.Column.FieldName = "Qty" Or e.Column.FieldName = "UnitPrice" Or e.Column.FieldName = "Disc" Or e.Column.FieldName = "TaxSchemeCode" Or e.Column.FieldName = "TaxSchemeValue" Or e.Column.FieldName = "UOM" Then
            If e.Column.FieldName = "Qty" AndAlso IsNumeric(e.Value) Then
                ' ValidatingEditor lets zero through, so a zero or negative quantity is caught
                ' here. The message is shown, totals are recalculated, and then Qty is cleared to
                ' DBNull and the row is refreshed.
                If Not e.Value.ToString.Trim = String.Empty AndAlso CDbl(e.Value) <= 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Call Cal_Line_Total()
                    gv.GetDataRow(e.RowHandle)("Qty") = System.DBNull.Value
                    gv.RefreshRow(e.RowHandle)
                    Exit Sub
                End If
            ElseIf e.Column.FieldName = "UOM" Then
                ' Repricing needs a customer, because the price lookup is keyed by customer and
                ' UOM.
                If Not Common.GetString(glkCustomer.EditValue).Trim = String.Empty Then
                    Call UpdatePriceWhenChangedUOM(e.RowHandle)
                End If


            End If
            Call Cal_Line_Total()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the customer-specific price for the row's item and UOM, writes it into that row's
    ''' UnitPrice, and converts it into the document currency. An invalid handle or an empty result
    ''' leaves the row unchanged.
    ''' </summary>
    Protected Sub UpdatePriceWhenChangedUOM(ByVal rowhandle As Integer)
        If gv.IsValidRowHandle(rowhandle) Then
            Dim objCashitem As New clsNewCashSalesOrder(CurrentCompany.DB)
            Dim objCash As DataSet
            ' The item code is placed inside a quoted SQL literal, so single quotes are doubled.
            ' The customer, the row's UOM and the company price rounding are passed alongside.
            objCash = objCashitem.GetCashItemInfobyItemCodeByCustomer(CurrentCompany.gFuncPriceRound, "WHERE ItemBizPartnerSetup_PK.ItemCode='" & gv.GetRowCellValue(rowhandle, "ItemDesc").ToString.Replace("'", "''") & "' AND ItemBizPartnerSetup_PK.Active=1", glkCustomer.EditValue.ToString, gv.GetRowCellValue(rowhandle, "UOM").ToString)
            If objCash.Tables.Count > 0 AndAlso objCash.Tables(0).Rows.Count > 0 Then
                For Each drow As DataRow In objCash.Tables(0).Rows
                    If drow.RowState <> DataRowState.Deleted Then

                        Dim i As Integer
                        ' For each returned price row, the grid is scanned for a line with the
                        ' same item and UOM. Each match copies the price into the edited row and
                        ' not into the scanned row.
                        For i = 0 To gv.RowCount - 1
                            If gv.GetRowCellValue(i, "ItemDesc").ToString.Equals(drow("ItemCode").ToString) AndAlso gv.GetRowCellValue(i, "UOM").ToString.Equals(drow("UOMCode").ToString) Then

                                gv.GetDataRow(rowhandle)("UnitPrice") = drow("UnitPrice")
                                ' Conversion runs after UnitPrice is set, so it uses the row's new
                                ' price together with the selected currency and the system
                                ' currency.
                                SalesComm.ConvertPriceToSellingCurrency(CurrentCompany.DB, glkCurrency.EditValue.ToString, gv.GetDataRow(rowhandle), CurrentCompany.gdblSystemCurrency, CurrentCompany.gFuncPriceRound)


                            End If
                        Next
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before a value is committed. Setting Valid to False rejects the value and keeps the
    ''' editor open.
    ''' </summary>
    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = "Qty" Then
            If Not e.Value Is Nothing AndAlso Not e.Value.ToString.Trim = "" Then
                If IsNumeric(e.Value) AndAlso CDbl(e.Value) < 0 Then
                    e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                    e.Valid = False
                    Exit Sub
                End If
            End If
        ElseIf Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = "Remark" Then
            ' An empty Remark is stored as DBNull instead of an empty string.
            If Not e.Value Is Nothing AndAlso e.Value.ToString = String.Empty Then
                e.Value = System.DBNull.Value
            End If
        ElseIf Not gv.FocusedColumn Is Nothing AndAlso gv.FocusedColumn.FieldName = "UnitPrice" Then
            If Not e.Value Is Nothing AndAlso Not e.Value.ToString.Trim = "" Then
                If IsNumeric(e.Value) Then
                    If CDbl(e.Value) < 0 Then
                        e.ErrorText = My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC
                        e.Valid = False
                        Exit Sub
                    Else
                        Dim dblNewPrice As Double
                        dblNewPrice = Common.GetDouble(e.Value)
                        Dim dblOriginalPrice As Double
                        Dim dblOriginalTaxPercent As Double
                        ' The original price is UnitPrice times ConversionRate. For example, a
                        ' price of 10 with a rate of 2 gives 20.
                        dblOriginalPrice = Common.GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, "UnitPrice")) * Common.GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, "ConversionRate"))
                        dblOriginalTaxPercent = Common.GetDouble(gv.GetRowCellValue(gv.FocusedRowHandle, "TaxSchemeValue"))

                        If Math.Round(dblOriginalPrice, CurrentCompany.gFuncMoneyRound) > 0 AndAlso Math.Round(dblNewPrice, CurrentCompany.gFuncMoneyRound) > Math.Round(dblOriginalPrice, CurrentCompany.gFuncMoneyRound) Then
                            ' The default button is No, so pressing Enter rejects the higher
                            ' price.
                            Dim dlgresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Unit Price was larger than original price, Would you want to replace the original Tax Scheme?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                            If dlgresult = Windows.Forms.DialogResult.Yes Then
                                Dim dblDiffPercent As Double
                                ' The increase is taken as a percentage of the original. With an
                                ' original of 20 and a new price of 25, (25-20)/20*100 = 25.
                                dblDiffPercent = Math.Round((CDbl(dblNewPrice - dblOriginalPrice) / dblOriginalPrice) * 100, CurrentCompany.gFuncMoneyRound)

                                Dim drowFound As DataRow()
                                ' The lookup table is searched by the text form of the rounded
                                ' percentage, for example Value='25'.
                                drowFound = TryCast(RepTaxScheme.DataSource, DataTable).Select("Value='" & dblDiffPercent.ToString & "'")
                                If drowFound.Length > 0 Then
                                    ' A matched scheme sets TaxSchemeCode and clears the free
                                    ' TaxSchemeValue, so only the code stays on the row.
                                    gv.SetFocusedRowCellValue("TaxSchemeCode", drowFound(0)("Code").ToString)
                                    gv.SetFocusedRowCellValue("TaxSchemeValue", System.DBNull.Value)
                                    Call Cal_Line_Total()
                                Else
                                    dlgresult = DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Are You sure you want to create a new Tax Scheme?", My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                    If dlgresult = Windows.Forms.DialogResult.Yes Then
                                        ' Creating a master tax scheme here requires privilege
                                        ' PM0083. Without it, only a message is shown and the
                                        ' price is accepted with no tax change.
                                        If Not CurrentCompany.UserPrivileges.IsPrivilegesCodeAllowed("PM0083") Then
                                            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "You're Not Authorized To Add New Master Code During Document Entry!", My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                        Else
                                            ' The new scheme is created in the database first. Its
                                            ' code, description and value are then copied into the
                                            ' lookup's table, so the new code can be shown in the
                                            ' grid at once.
                                            Dim dtTaxSchemeTable As clsTaxScheme.TaxSchemeTable = clsTaxScheme.AddTaxOnFly(CurrentCompany.DB, dblDiffPercent, "Sales", Nothing, Nothing)
                                            Dim drownew As DataRow
                                            drownew = TryCast(RepTaxScheme.DataSource, DataTable).NewRow
                                            drownew("Code") = dtTaxSchemeTable.strTaxCode
                                            drownew("Description") = dtTaxSchemeTable.strTaxDesc
                                            drownew("Value") = dtTaxSchemeTable.dblValue.ToString
                                            TryCast(RepTaxScheme.DataSource, DataTable).Rows.Add(drownew)
                                            ' AcceptChanges marks the added lookup row as
                                            ' unchanged.
                                            TryCast(RepTaxScheme.DataSource, DataTable).AcceptChanges()
                                            gv.SetFocusedRowCellValue("TaxSchemeCode", dtTaxSchemeTable.strTaxCode)
                                            gv.SetFocusedRowCellValue("TaxSchemeValue", System.DBNull.Value)
                                            Call Cal_Line_Total()
                                        End If

                                    Else
                                        ' Declining to create a scheme rejects the price with an
                                        ' empty error text, so the old price remains.
                                        e.ErrorText = ""
                                        e.Valid = False
                                        Exit Sub
                                    End If

                                End If
                            Else
                                e.ErrorText = ""
                                e.Valid = False
                                Exit Sub
                            End If

                        ElseIf Math.Round(dblNewPrice, CurrentCompany.gFuncMoneyRound) < Math.Round(dblOriginalPrice, CurrentCompany.gFuncMoneyRound) Then
                            ' Both IIf branches give the same drop percentage. With an original of
                            ' 20 and a new price of 15, it gives (20-15)/20*100 = 25, which is
                            ' stored in TaxSchemeValue while TaxSchemeCode is cleared.
                            Dim dblComputedTaxPercent As Double = Common.GetDouble(IIf(Common.GetDouble(gv.GetFocusedRowCellValue("ItemTotalAmt")) > 0, (dblOriginalPrice - dblNewPrice) / dblOriginalPrice * 100, (dblOriginalPrice - dblNewPrice) / dblOriginalPrice * 100))
                            gv.SetFocusedRowCellValue("TaxSchemeValue", dblComputedTaxPercent)
                            gv.SetFocusedRowCellValue("TaxSchemeCode", System.DBNull.Value)
                            Call Cal_Line_Total()
                        ElseIf Math.Round(dblNewPrice, CurrentCompany.gFuncMoneyRound) = Math.Round(dblOriginalPrice, CurrentCompany.gFuncMoneyRound) Then

                            ' An unchanged price clears both tax fields.
                            gv.SetFocusedRowCellValue("TaxSchemeValue", System.DBNull.Value)
                            gv.SetFocusedRowCellValue("TaxSchemeCode", System.DBNull.Value)
                            Call Cal_Line_Total()
                        End If

                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Resets the reserve fields. Reserve date 9 is left blank, while reserve date 10 is set to
    ''' today in the company date format.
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
        dtpReserveCol10.Text = Format(Today, CurrentCompany.DateFormat)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub

    ''' <summary>
    ''' Each lookup is set to Nothing and then to String.Empty, so it ends holding an empty string.
    ''' Currency then ends on the system currency.
    ''' </summary>
    Protected Sub ClearCustomerInfo()
        glkCustomer.EditValue = Nothing
        glkCustomer.EditValue = String.Empty
        cboAttentionTo.EditValue = Nothing
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBilLTo.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = Nothing
        glkSalesInCharge.EditValue = String.Empty
        ' The handler is removed before TextEditStyle is changed and added again after, so it
        ' stays attached exactly once, whether or not it was attached before.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf cboSlaesInCharge_ProcessNewValue
        glkSalesInCharge.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf cboSlaesInCharge_ProcessNewValue

        glkCurrency.EditValue = Nothing
        glkCurrency.EditValue = String.Empty
        glkCurrency.EditValue = CurrentCompany.gdblSystemCurrency
        ChkShipSameBill.Checked = False

        txtTxnNo.Text = String.Empty

        txtTxnNo.Text = String.Empty

        txtRevision.Text = String.Empty


        ' Clears m_strKeyField along with the transaction number, revision and status. The
        ' transaction date is reset to today.
        m_strKeyField = Nothing

        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today


    End Sub

    ''' <summary>
    ''' Each picked item first gets its UOMs loaded and is then added as a grid line. The lookup is
    ''' reset to Nothing afterwards, so the same item can be picked again. That reset raises this
    ''' event again, and the event returns at once at the first check.
    ''' </summary>
    Private Sub glkItem_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles glkItem.EditValueChanged
        If glkItem.EditValue Is Nothing Then Exit Sub
        If glkItem.EditValue.ToString.Trim = String.Empty Then Exit Sub
        If Not glkItem.EditValue Is Nothing Then
            Call AddUOMIntoHashTbl(glkItem.EditValue.ToString)
        End If
        If Not glkItem.EditValue Is Nothing Then
            Call AddRecordIntoGrid("WHERE ItemBizPartnerSetup_PK.ItemCode='" & glkItem.EditValue.ToString.Replace("'", "''") & "' AND ItemBizPartnerSetup_PK.Active=1")
        End If
        glkItem.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' If the sender is a GridLookUpEdit bound to an XPServerCollectionSource, that source is
    ''' reloaded. The method then requires a customer and a currency, in that order, and focuses the
    ''' first one that is missing.
    ''' </summary>
    Private Sub LookUp_Add_New_ProcessNewValue(ByVal c As Object, ByVal e As EventArgs)
        If TypeOf c Is GridLookUpEdit AndAlso Not TryCast(c, GridLookUpEdit).Properties.DataSource Is Nothing Then

            If TypeOf TryCast(c, GridLookUpEdit).Properties.DataSource Is DevExpress.Xpo.XPServerCollectionSource Then
                TryCast(TryCast(c, GridLookUpEdit).Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload()
            End If
        End If
        If glkCustomer.EditValue Is Nothing OrElse glkCustomer.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Exit Sub
        End If
        If glkCurrency.EditValue Is Nothing OrElse glkCurrency.EditValue.ToString.Trim = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Exit Sub
        End If

    End Sub

End Class

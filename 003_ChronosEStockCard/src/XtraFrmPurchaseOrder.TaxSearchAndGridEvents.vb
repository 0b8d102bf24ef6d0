' Handles the purchase order screen's menu, search, print, tax, grid and currency events. These
' handlers share the form's state: the loaded PO id, the advanced search object, the previous tax
' scheme and the item grid gv. A grid edit to Qty, Disc, Unit_price or UOM ends in Cal_Line_Total.
' A UOM change first re-fetches the supplier price, so the line total uses the new price. A
' currency change re-prices every row through GetUnitPrice, but only after an exchange rate check
' passes.
#Region " Imports "

Imports System.Data
Imports System.Data.SqlClient
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors

#End Region

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Tax Calculation "

    Protected Sub CreateContextMenuForConvertToButton(ByRef Button As DevExpress.XtraEditors.SimpleButton)
        ' The button keeps no menu of its own, so right-clicking it shows nothing; a fresh strip
        ' is built each time this is called.
        Button.ContextMenuStrip = Nothing
        Dim menuConvert As New ContextMenuStrip
        menuConvert.ShowImageMargin = False
        Dim subMenu As ToolStripMenuItem = Nothing
        Dim menuAction As ToolStripMenuItem = Nothing

        menuAction = New ToolStripMenuItem(my.resources.Msg_Convert_To_Purchase_Invoice, Nothing, AddressOf mnuConvertToPurchaseInvoiceClick)
        menuAction.Tag = "CONV_TO_PI"
        ' Without the privilege the item is still listed but greyed out.
        If g_User.IsPrivilegesCodeAllowed("032031111") = False Then menuAction.Enabled = False
        menuConvert.Items.Add(menuAction)

        'add to menu of action
        AddHandler menuConvert.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) Me.BeginInvoke(New MethodInvoker(Sub() CType(s, ContextMenuStrip).Dispose()))
        ' The Closed handler above disposes the strip through BeginInvoke, so disposal waits until
        ' the close event has returned. The button location is treated as a point inside lycMain,
        ' and the menu opens above-right of it.
        menuConvert.Show(Me.lycMain.PointToScreen(Button.Location), ToolStripDropDownDirection.AboveRight)
    End Sub

    ''' <summary>
    ''' Wraps CalculateNetAmount in the standard event signature so it can be attached to any
    ''' control event with AddHandler.
    ''' </summary>
    Private Sub CalNetAmountEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        CalculateNetAmount()
    End Sub

#End Region

#Region "  Search Button Method "

    Private Sub cmbSearchBy_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchBy.EditValueChanged
        ' Both an unset value and a blank value are ignored, so FillStatusAccordingToSearch only
        ' receives a real selection.
        If cmbSearchBy.EditValue Is Nothing Then Exit Sub
        If cmbSearchBy.EditValue.ToString.Trim = String.Empty Then Exit Sub
        FillStatusAccordingToSearch(cmbSearchBy.EditValue.ToString)
    End Sub

    Private Sub cmdMultipleServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleServices.Click
        Dim strSearch As String = String.Empty
        Dim sir As SearchItemResult

        ' Whatever is currently in the services lookup seeds the search dialog; if nothing is
        ' selected, the dialog opens with an empty string.
        If Me.glkServices.EditValue IsNot Nothing Then strSearch = Me.glkServices.EditValue.ToString
        sir = XtraFrmSearchItem.SearchItemResults(strSearch, True, ItemType.Services)

        If sir.bStatus Then
            ' Each returned code becomes its own grid row, added in the order the search returned
            ' them.
            For Each code As Object In sir.arrItemCode
                AddRecordIntoGrid(code.ToString)
            Next

            ' The lookup is cleared and its NullText summarises what was added. For example, codes
            ' A, B, C show "A and other Service", and a single code A shows just "A". If no codes
            ' come back, NullText is left as it was.
            Me.glkServices.EditValue = Nothing
            If sir.arrItemCode.Count = 1 Then
                Me.glkServices.Properties.NullText = sir.arrItemCode(0).ToString
            ElseIf sir.arrItemCode.Count > 1 Then
                Me.glkServices.Properties.NullText = sir.arrItemCode(0).ToString & " and other Service"
            End If
        End If
    End Sub

    Private Sub cmdASearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdASearch.Click
        ShowAdvancedSearch(sender)
    End Sub

    Protected Sub ShowAdvancedSearch(ByVal Sender As Object)
        ' The current PO number and supplier are copied into ucAdvPO so the dialog opens with them
        ' already filled in.
        Me.ucAdvPO.PONO = Common.GetString(Me.glkPONo.EditValue)
        Me.ucAdvPO.SupplierCode = Common.GetString(Me.glkSearchSupplier.EditValue)
        ' ucAdvPO is replaced by the object the dialog returns, and the following lines read from
        ' that returned object.
        Me.ucAdvPO = XtraFrmAdvancedSearchP.ShowAdvancdSearch(Me.ucAdvPO)
        If Not Me.ucAdvPO.Canceled Then
            Me.glkPONo.EditValue = Me.ucAdvPO.PONO
            Me.glkSearchSupplier.EditValue = Me.ucAdvPO.SupplierCode
            ' The search runs with the original sender and Nothing as its event args, so
            ' cmdSearch_Click must not depend on e.
            cmdSearch_Click(Sender, Nothing)
        End If
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        ' -1 means no purchase order is loaded, so there is nothing to print.
        If mlngPOID = -1 Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Dim clsPreviewExt As New clsPreviewSetting
        ' A False result is reported as missing access rights. The cursor is reset before the
        ' message box so the box does not appear under a wait cursor.
        If Not clsPreviewExt.PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.PurchaseOrder, mlngPOID.ToString, Me.LookAndFeel) Then
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, my.resources.Msg_NoRightAccess, my.resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "  DataSet Method "

    ''' <summary>
    ''' Builds a one-table schema for the report header. Every column is added by name only, so each
    ''' one is typed String. These names must match the ones FillPOItemsDataSet writes.
    ''' </summary>
    Private Function CreatePOItemsDataSet() As DataSet
        Dim token As New DataSet

        'Table
        token.Tables.Add("PO_Items")

        'Column TextBox
        token.Tables(0).Columns.Add("Ordered_to")
        token.Tables(0).Columns.Add("Ship_To")
        token.Tables(0).Columns.Add("Shipment")
        token.Tables(0).Columns.Add("Payment_Term")
        token.Tables(0).Columns.Add("Currency")
        token.Tables(0).Columns.Add("Required_date")
        token.Tables(0).Columns.Add("Reference_no")
        token.Tables(0).Columns.Add("Address")
        token.Tables(0).Columns.Add("Telephone")
        token.Tables(0).Columns.Add("Fax")
        token.Tables(0).Columns.Add("Attention")
        token.Tables(0).Columns.Add("Remark")
        token.Tables(0).Columns.Add("Supp_Code")
        token.Tables(0).Columns.Add("Net_Amount")

        token.Tables(0).Columns.Add("Buy_Company")
        token.Tables(0).Columns.Add("Buy_Company_Address")
        token.Tables(0).Columns.Add("Buy_Company_Att")
        token.Tables(0).Columns.Add("Buy_Company_Fax")


        Return token
    End Function

    ''' <summary>
    ''' After this call the table holds exactly one row built from the current form values. The
    ''' dataset passed in is the same object that is returned.
    ''' </summary>
    Private Function FillPOItemsDataSet(ByRef token As DataSet) As DataSet
        token.Tables(0).Rows.Clear()


        Dim rowToken As DataRow
        With token.Tables(0)
            rowToken = .NewRow
            ' Every lookup and date read below with EditValue.ToString must already have a value
            ' before this is called.
            rowToken("Ordered_to") = Me.glkSupplier.EditValue.ToString
            rowToken("Ship_To") = Me.glkShipTerm.EditValue.ToString
            rowToken("Shipment") = Me.glkShipMethod.EditValue.ToString
            rowToken("Payment_Term") = Me.glkPaymentTerm.EditValue.ToString
            rowToken("Currency") = Me.glkCurrency.EditValue.ToString
            rowToken("Required_date") = Me.dtpReqDelivery.EditValue.ToString
            rowToken("Reference_no") = Me.txtPoNo.Text.Trim
            rowToken("Address") = Me.MemoAddress.Text.Trim
            rowToken("Telephone") = Me.txtSuppTelNo.Text.Trim
            rowToken("Fax") = Me.txtFaxNo.Text.Trim
            rowToken("Attention") = Me.cboAttentionTo.Text.Trim
            rowToken("Remark") = Me.MemoRemark.Text.Trim
            rowToken("Supp_Code") = Me.glkSupplier.EditValue.ToString
            rowToken("Net_Amount") = Me.txtNetAmount.Text.Trim

            ' The Buy_Company columns are filled only when the checkbox is ticked; otherwise they
            ' stay DBNull in the row.
            If ChkShipSameBill.Checked Then
                'Add in details into Buy To
                rowToken("Buy_Company") = Me.glkSupplier.EditValue.ToString
                rowToken("Buy_Company_Address") = Me.MemoAddress.Text.Trim
                rowToken("Buy_Company_Att") = Me.txtSuppTelNo.Text.Trim
                rowToken("Buy_Company_Fax") = Me.txtFaxNo.Text.Trim
            End If

            .Rows.Add(rowToken)

        End With

        Return token
    End Function

#End Region

#Region "  SearchBox Method "

    Private Sub cmbTaxScheme_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.glkTaxScheme.EditValue Is Nothing Then Exit Sub
        If Me.glkTaxScheme.EditValue.ToString.Trim = String.Empty Then Exit Sub

        ' Choosing the special add-new entry calls AddNewTaxSchemeOnTheFly. The recalculation
        ' below still runs with that same value.
        If Me.glkTaxScheme.EditValue.ToString.Trim.Equals(my.resources.cmd_AddNewTaxScheme) Then
            AddNewTaxSchemeOnTheFly()
        End If

        UpdateTaxPriceIntoNetAmount(Me.glkTaxScheme.EditValue.ToString)
    End Sub

    Protected Sub UpdateTaxPriceIntoNetAmount(ByVal TaxScheme As String)
        ' If the net amount is blank, neither the recalculation nor the recording of
        ' mstrPrevTaxScheme happens.
        If Me.txtNetAmount.Text.Trim = String.Empty Then
            Exit Sub
        End If
        CalculateNetAmount()
        mstrPrevTaxScheme = TaxScheme
    End Sub

    Protected Sub AddNewTaxSchemeOnTheFly()
    End Sub

#End Region

#Region "  Grid View Method "

    Private Sub gv_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gv.CustomRowCellEdit
        ' Only data rows get a custom editor. Negative handles, such as the new-item row, keep the
        ' column's default editor.
        If e.RowHandle >= 0 Then
            If e.Column IsNot Nothing Then
                If e.Column.FieldName = "Item_Code" Then
                    ' The item-code editor is looked up by name in the grid's repository
                    ' collection. Disc and Unit_price share RepTextEdit.
                    e.RepositoryItem = Me.gc.RepositoryItems("RepoItemCode")
                Else
                    If e.Column.FieldName = "Disc" Then
                        e.RepositoryItem = Me.RepTextEdit

                    ElseIf e.Column.FieldName = "Unit_price" Then
                        e.RepositoryItem = Me.RepTextEdit

                    ElseIf e.Column.FieldName = "More_Desc" Then
                        e.RepositoryItem = Me.RepMoreDesc
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gv_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gv.ShowingEditor
        If Not Me.gv.IsValidRowHandle(Me.gv.FocusedRowHandle) Then Exit Sub
        If Me.gv.FocusedColumn Is Nothing Then Exit Sub

        ' Before the UOM dropdown opens, the row's item units are loaded into the hash table and
        ' the dropdown is filtered to that row. A blank item code skips the loading, but the
        ' filter is still applied.
        If Me.gv.FocusedColumn Is Me.gv.Columns("UOM") Then
            If Me.gv.GetRowCellValue(Me.gv.FocusedRowHandle, "Item_Code").ToString.Trim <> String.Empty Then
                AddUOMIntoHashTbl(Me.gv.GetRowCellValue(Me.gv.FocusedRowHandle, "Item_Code").ToString.Trim)
            End If
            SetUOMFilterForSelectedRow(Me.RepUOM, Me.gv.FocusedRowHandle)
        End If
    End Sub

    Private Sub gv_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gv.CellValueChanged

        ' Only these four columns lead to a line total recalculation; edits to any other column
        ' leave the totals untouched.
        If e.Column.FieldName = "Qty" _
        Or e.Column.FieldName = "Disc" _
        Or e.Column.FieldName = "Unit_price" _
        Or e.Column.FieldName = "UOM" Then
            If e.Column.FieldName = "Qty" Then
                If IsNumeric(e.Value) Then
                    If e.Value.ToString.Trim <> String.Empty Then
                        ' A quantity of zero or below shows an error, recalculates the totals,
                        ' then clears Qty to DBNull. Exit Sub skips the later Cal_Line_Total.
                        ' Non-numeric input skips this check and still reaches Cal_Line_Total.
                        If Common.GetDouble(e.Value) <= 0.0# Then
                            XtraMessageBox.Show(LookAndFeel, my.resources.Msg_COM_MUST_POSITIVE_NUMERIC, my.resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Cal_Line_Total()
                            Me.gv.GetDataRow(e.RowHandle).Item("Qty") = System.DBNull.Value
                            Me.gv.RefreshRow(e.RowHandle)
                            Exit Sub
                        End If
                    End If
                End If

            ElseIf e.Column.FieldName = "UOM" Then
                ' The price lookup is keyed by supplier, so without a supplier the UOM change only
                ' recalculates totals.
                If Common.GetString(Me.glkSupplier.EditValue).Trim <> String.Empty Then
                    UpdatePriceWhenChangedUOM(e.RowHandle)
                End If
            End If
            Cal_Line_Total()
        End If

    End Sub

    Protected Sub UpdatePriceWhenChangedUOM(ByVal rowhandle As Integer)
        If Not Me.gv.IsValidRowHandle(rowhandle) Then Exit Sub
        Dim objItem As New clsNewPurchaseOrder(g_DBsetInfo)
        ' The item code is wrapped in single quotes before being passed to the query. The result
        ' holds the supplier's price for that item and UOM.
        Dim objToken As DataSet = objItem.GetPOItemInfobyItemCodeBySupplierCode(g_CompanyID, "'" & Me.gv.GetRowCellValue(rowhandle, "Item_Code").ToString & "'", Me.glkSupplier.EditValue.ToString, Me.gv.GetRowCellValue(rowhandle, "UOM").ToString)

        If objToken.Tables.Count > 0 Then
            If objToken.Tables(0).Rows.Count > 0 Then
                For Each rowToken As DataRow In objToken.Tables(0).Rows
                    If rowToken.RowState <> DataRowState.Deleted Then
                        ' Each fetched price is applied to every visible grid row with the same
                        ' Item_Code and UOM, not only to rowhandle. So duplicate lines of one item
                        ' and unit are all re-priced and then converted to the selected currency.
                        For i As Integer = 0 To Me.gv.RowCount - 1 Step 1
                            If (Me.gv.GetRowCellValue(i, "Item_Code").ToString).Equals(rowToken.Item("Item_Code").ToString) Then
                                If (Me.gv.GetRowCellValue(i, "UOM").ToString).Equals(rowToken.Item("UOM").ToString) Then
                                    Me.gv.GetDataRow(i).Item("Unit_price") = rowToken.Item("Unit_Price")
                                    SalesComm.ConvertPriceToSellingCurrency(g_DBsetInfo, Me.glkCurrency.EditValue.ToString, Me.gv.GetDataRow(i), g_LocalCurrency, g_CompanyID)
                                End If
                            End If
                        Next
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub gv_ValidatingEditor(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.BaseContainerValidateEditorEventArgs) Handles gv.ValidatingEditor
        If Me.gv.FocusedColumn Is Nothing Then Exit Sub
        ' Only negative quantities are rejected here. Zero passes and is caught after the change
        ' in gv_CellValueChanged; non-numeric text is not rejected here.
        If Me.gv.FocusedColumn.FieldName = "Qty" Then
            If e.Value IsNot Nothing Then
                If Not e.Value.ToString.Trim = String.Empty Then
                    If IsNumeric(e.Value) Then
                        If Common.GetDouble(e.Value) < 0.0# Then
                            e.ErrorText = my.resources.Msg_COM_MUST_POSITIVE_NUMERIC
                            e.Valid = False
                        End If
                    End If
                End If
            End If
        ElseIf Me.gv.FocusedColumn.FieldName = "Item_Code" Then
            If e.Value.ToString = String.Empty Then e.Value = System.DBNull.Value ' set to empty since it will set blank into tb when essentials information is entered
        End If
    End Sub

#End Region

#Region "  Currency "

    Private Sub Currency_2text(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkCurrency.EditValueChanged
        ' An unset currency exits without re-pricing, but a blank currency skips the rate check
        ' and still re-prices.
        If Me.glkCurrency.EditValue Is Nothing Then Exit Sub
        If Not Common.GetString(Me.glkCurrency.EditValue).Trim = String.Empty Then
            ' A foreign currency needs an exchange rate to the local currency for today. Without
            ' one, the user is warned and no row is re-priced.
            If Not Common.GetString(Me.glkCurrency.EditValue).Trim.Equals(g_LocalCurrency) Then
                Dim ObjCurrency As New clsCurrency(g_DBsetInfo)
                If Not ObjCurrency.IsCurrencyDefined(Me.glkCurrency.EditValue.ToString, g_LocalCurrency, g_CompanyID, Today, Today) Then
                    XtraMessageBox.Show(LookAndFeel, my.resources.Msg_exchange_rate_must_be_defined_for + Common.GetString(Me.glkCurrency.EditValue) + my.resources.Msg_And + g_LocalCurrency + my.resources.Msg_currency_to_currency, my.resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        ' Re-prices each visible row by index through GetUnitPrice, using the newly selected
        ' currency.
        For i As Integer = 0 To Me.gv.RowCount - 1 Step 1
            GetUnitPrice(i)
        Next

    End Sub

#End Region


End Class

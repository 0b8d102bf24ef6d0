' Manages the detail grid of the sales quotation form and the header totals that depend on it.
' Picking an item or service in a lookup caches its UOM pairs in dsReference's
' focused_itemcode_tbl, fetches the quotation line for the current customer, converts prices to
' the chosen currency and imports the rows into dsMaster's first table. Every add or delete ends
' in CalculateNetAmount, which turns the grid's NetAmount summary into the net amount text.
' AddFormatToGridColumn rebinds the grid to dsMaster and formats its columns, and the Clear button
' resets the header, reserve fields and grid in a fixed sequence.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports Chronos.EStockCard.Common
Imports DevExpress.Xpo
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class XtraFrmSalesQuotation
    Inherits XtraForm

#Region "Form General Function"

    ''' <summary>
    ''' Blanks every reserve text, spin and memo field; of the two date fields, dtpReserveCol9 is
    ''' emptied while dtpReserveCol10 is reset to today's date formatted with DateFmtStr.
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
        dtpReserveCol10.Text = Format(Today, DateFmtStr)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        memoReserveCol15.Text = ""
    End Sub

    Protected Sub ClearCustomerInfo()
        ' Assigning Nothing before String.Empty makes the editor see a change even when it already
        ' held an empty string; the same pattern is used for each lookup below.
        GlkCustomer.EditValue = Nothing
        GlkCustomer.EditValue = String.Empty

        Me.cboAttentionTo.EditValue = Nothing
        Me.cboAttentionTo.EditValue = String.Empty

        txtFaxNo.Text = String.Empty

        txtCustTelNo.Text = String.Empty

        MemoBilLTo.Text = String.Empty

        glkPaymentTerm.EditValue = Nothing
        glkPaymentTerm.EditValue = String.Empty

        glkSalesInCharge.EditValue = Nothing
        glkSalesInCharge.EditValue = String.Empty

        ' Removing before adding leaves exactly one ProcessNewValue subscription whether or not
        ' the handler was already attached.
        RemoveHandler Me.glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        Me.glkSalesInCharge.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler Me.glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue

        glkCurrency.EditValue = Nothing
        ' Currency is reset to the local currency, not left empty, so a cleared form still
        ' satisfies the currency check in the lookup popup handler.
        glkCurrency.EditValue = gsLocalCurrency

        ChkShipSameBill.Checked = False

        txtSoNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtRevision.Text = String.Empty
        strTranferFLag = Nothing
        txtStatus.Text = String.Empty

        dtTxnDate.EditValue = Today

    End Sub
#End Region

#Region "Origin Hashtable Processing"
    ''' <summary>
    ''' Queries LookupItemUOM only when focused_itemcode_tbl has no row at all for the item, so each
    ''' item is fetched at most once; afterwards each non-deleted (ItemCode, UOM) pair not yet
    ''' present is added.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim drItemResult() As DataRow
        ' Single quotes are escaped so an item code such as O'RING cannot break the Select filter
        ' expression.
        drItemResult = dsReference.Tables("focused_itemcode_tbl").Select("ItemCode = '" & EscapeSingleQuote(ItemCode).Trim & "'")
        ' filter UOM based on reference
        If drItemResult.Length = 0 Then
            Dim ds As DataSet = Nothing
            ds = LookupItemUOM(gsDBName, gsCompCode, ItemCode, False, Nothing)
            If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
                Dim dr As DataRow
                For Each dr In ds.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        Dim drStatus As DataRow = Nothing
                        ' Rows.Find with a two-value array needs the table's primary key to be two
                        ' columns, matched here as ItemCode then UOM.
                        drStatus = dsReference.Tables("focused_itemcode_tbl").Rows.Find(New String() _
                                                                                            {dr("ItemCode").ToString(), dr("UOM").ToString()})
                        If drStatus Is Nothing Then
                            Dim drNewTblStatus As DataRow = Nothing
                            drNewTblStatus = dsReference.Tables("focused_itemcode_tbl").NewRow()
                            drNewTblStatus("ItemCode") = dr("ItemCode").ToString()
                            drNewTblStatus("UOM") = dr("UOM").ToString()
                            dsReference.Tables("focused_itemcode_tbl").Rows.Add(drNewTblStatus)
                        End If
                    End If
                Next
            End If
            ds = Nothing
        End If
    End Sub
#End Region

#Region "Form Internal Sub"
    ''' <summary>
    ''' Restricts the repository lookup's view to rows of the item code in the given grid row; an
    ''' empty item code leaves the previous filter in place, and an IndexOutOfRangeException is
    ''' swallowed with the filter unchanged.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If gv.RowCount > 0 Then
                If gv.IsValidRowHandle(Rowhandle) Then
                    Dim strItem As String = String.Empty
                    strItem = gv.GetRowCellValue(Rowhandle, colItemCode).ToString().Trim()
                    If Not strItem.Trim.Equals(String.Empty) Then
                        RepSender.View.ActiveFilterString = "ItemCode = '" & EscapeSingleQuote(strItem).Trim & "'"
                    End If
                End If
            End If
        Catch ex As System.IndexOutOfRangeException
        End Try
    End Sub
    Protected Sub AddFormatToGridColumn()
        ' AcceptChanges commits pending edits and permanently removes rows marked Deleted, such as
        ' those removed by RemoveRecordFromList, before the grid is rebound.
        dsMaster.AcceptChanges()
        Dim dvMain As DataView
        Dim dsManager As New DataViewManager(dsMaster)
        dvMain = dsManager.CreateDataView(dsMaster.Tables(0))
        ' The grid is bound to a fresh DataView of dsMaster's first table, so column settings are
        ' applied after rebinding.
        gc.DataSource = dvMain

        If gv.Columns.Count > 0 Then
            ' Each formatting block is guarded by ColumnByFieldName, so a column missing from the
            ' bound table is skipped rather than raising an error.
            If gv.Columns.ColumnByFieldName("Amount") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("Amount").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("Amount").DisplayFormat.FormatString = DigitFmtStr
                gv.Columns.ColumnByFieldName("Amount").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Far
            End If

            If gv.Columns.ColumnByFieldName("cUnitPrice") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("cUnitPrice").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("cUnitPrice").DisplayFormat.FormatString = UnitCostFmtStr
                gv.Columns.ColumnByFieldName("cUnitPrice").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Far
            End If
            If gv.Columns.ColumnByFieldName("Quantity") IsNot Nothing Then
                gv.Columns("Quantity").OptionsColumn.FixedWidth = True
                gv.Columns("Quantity").Width = 75
            End If
            If gv.Columns.ColumnByFieldName("nUnitPrice") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("nUnitPrice").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("nUnitPrice").DisplayFormat.FormatString = UnitCostFmtStr
                gv.Columns.ColumnByFieldName("nUnitPrice").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Far
                ' The summary format wraps the unit-cost format string in a composite pattern,
                ' giving "{0:" plus that string plus "}".
                gv.Columns("nUnitPrice").SummaryItem.DisplayFormat = "{0:" & UnitCostFmtStr & "}"
                gv.Columns("nUnitPrice").OptionsColumn.AllowEdit = True
            End If

            If gv.Columns.ColumnByFieldName("cTotalCost") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("cTotalCost").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("cTotalCost").DisplayFormat.FormatString = UnitCostFmtStr
                gv.Columns.ColumnByFieldName("cTotalCost").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Far
                gv.Columns("cTotalCost").SummaryItem.DisplayFormat = "{0:" & UnitCostFmtStr & "}"

            End If

            If gv.Columns.ColumnByFieldName("nLineNo") IsNot Nothing Then
                gv.Columns("nLineNo").Caption = "No"
                gv.Columns("nLineNo").AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns("nLineNo").DisplayFormat.FormatType = FormatType.Numeric
                ' "#,#0" shows whole numbers with grouping, for example 1234 as 1,234.
                gv.Columns("nLineNo").DisplayFormat.FormatString = "#,#0"
                gv.Columns("nLineNo").SummaryItem.DisplayFormat = "No of Items: {0:n0}"
            End If

            If gv.Columns.ColumnByFieldName("cNetAmount") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("cNetAmount").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("cNetAmount").DisplayFormat.FormatString = UnitCostFmtStr
                gv.Columns.ColumnByFieldName("cNetAmount").AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Far
                gv.Columns.ColumnByFieldName("cNetAmount").OptionsColumn.ReadOnly = True
                gv.Columns("cNetAmount").SummaryItem.DisplayFormat = "Total: {0:" & UnitCostFmtStr & "}"
            End If

        End If
        ' DoGridStandard is applied last, after all column-specific settings.
        DoGridStandard(gv)
    End Sub
    ''' <summary>
    ''' ValueToMap arrives already escaped and wrapped in single quotes by the lookup handlers; the
    ''' lookup also depends on the selected customer.
    ''' </summary>
    Protected Sub AddRecordIntoGrid(ByVal ValueToMap As String)
        Dim clsSo As New clsSalesQuotation(gsDBName)
        Dim ds As DataSet = clsSo.GetSOQuoteItemInfobyItemCodeByCustomer(gsCompCode, ValueToMap, GlkCustomer.EditValue.ToString(), Nothing)
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            GiveNumberToEachMasterRow(ds, intLinNo)
            Dim drLast As DataRow = Nothing
            For Each dr As DataRow In ds.Tables(0).Rows
                If Not glkCurrency.EditValue Is Nothing Then
                    ' Conversion runs before ImportRow, so any change it makes to the row is what
                    ' gets copied; with no currency selected, rows keep their fetched prices.
                    SalesComm.ConvertPriceToSellingCurrency(gsDBName, glkCurrency.EditValue.ToString(), dr, gsLocalCurrency, gsCompCode)
                End If
                ' ImportRow copies the row's values and row state into dsMaster's first table;
                ' columns that the target lacks are ignored.
                dsMaster.Tables(0).ImportRow(dr)
                dr = Nothing
            Next
        End If

        clsSo = Nothing
        ' Runs even when nothing was found, so the net amount is always refreshed after a
        ' selection.
        CalculateNetAmount()

    End Sub

    Protected Sub RemoveRecordFromList(ByVal ValueToRemove As String)
        Dim intRowToRemove As Integer = -1
        ' LocateByValue searches from row 0 in the gcItem column and returns a negative handle
        ' when no row matches, which the check below skips.
        intRowToRemove = gv.LocateByValue(0, gcItem, ValueToRemove)
        If intRowToRemove >= 0 Then
            ' Delete marks the row Deleted, or drops it outright if it was newly added; either way
            ' it leaves the bound view, and AcceptChanges later removes it for good.
            gv.GetDataRow(intRowToRemove).Delete()
            CalculateNetAmount()
        End If
    End Sub

    Protected Sub RemoveRecordFromListByRowHandle()
        Dim intRowToRemove As Integer = -1
        ' Group rows and "no focused row" give negative handles, so only a real data row is
        ' deleted.
        intRowToRemove = gv.FocusedRowHandle
        If intRowToRemove >= 0 Then
            gv.GetDataRow(intRowToRemove).Delete()
            CalculateNetAmount()
        End If
    End Sub
    ''' <summary>
    ''' Computes net amount as the NetAmount column summary plus tax at the selected scheme's rate,
    ''' plus delivery charges, minus deposit. Example: summary 1000, rate 7, delivery 50, deposit
    ''' 100 gives tax 70 and net 1000 + 70 + 50 − 100 = 1020.
    ''' </summary>
    Protected Sub CalculateNetAmount()
        If gv.RowCount > 0 Then
            ' Refreshing the total summary first makes SummaryValue include rows just imported or
            ' deleted.
            gv.UpdateTotalSummary()
        End If
        Dim dblTotal As Double = 0
        Dim dblNetPrice As Double = 0
        Dim dblDelivery As Double = 0
        Dim dblLess As Double = 0

        dblNetPrice = 0
        dblTotal = 0

        If gv.RowCount > 0 Then
            dblTotal = Common.GetDouble(gv.Columns("NetAmount").SummaryItem.SummaryValue)
        End If

        Dim intIndex As Integer = -1
        If Not glkTaxScheme.EditValue Is Nothing Then
            If glkTaxScheme.EditValue.ToString.Trim <> String.Empty Then
                intIndex = glkTaxScheme.Properties.GetIndexByKeyValue(glkTaxScheme.EditValue.ToString())
                If intIndex <> -1 Then
                    ' Tax is recomputed only when the net amount box already holds text; otherwise
                    ' tax counts as 0 and txtTxnTaxAmount keeps its previous value.
                    If txtNetAmount.Text.Trim() <> String.Empty Then
                        ' Math.Round uses banker's rounding by default, so a midpoint rounds to
                        ' the even digit at CURATE_FIGURE_BASE places.
                        dblNetPrice = Math.Round((Common.GetDouble(glkTaxScheme.Properties.View.GetRowCellValue(intIndex, colTaxRate2)) * dblTotal / 100), CURATE_FIGURE_BASE)
                        txtTxnTaxAmount.Text = dblNetPrice.ToString()
                    End If
                End If
            End If
        End If
        If txtDeliveryCharges.Text.Trim <> String.Empty Then
            ' A non-numeric delivery charge or deposit is treated as 0 rather than rejected.
            If IsNumeric(txtDeliveryCharges.Text) Then
                dblDelivery = Common.GetDouble(txtDeliveryCharges.Text)
            End If
        End If
        If txtLessDeposit.Text.Trim <> String.Empty Then
            If IsNumeric(txtLessDeposit.Text) Then
                dblLess = Common.GetDouble(txtLessDeposit.Text)
            End If
        End If
        dblTotal = Math.Round(dblTotal + dblNetPrice + dblDelivery - dblLess, CURATE_FIGURE_BASE)
        txtNetAmount.Text = dblTotal.ToString
    End Sub
#End Region

#Region "Event Function"

    ''' <summary>
    ''' Caches the item's UOMs before adding its grid row, then clears the lookup so the same item
    ''' can be picked again; that clear raises this event once more, and the nothing check exits at
    ''' once.
    ''' </summary>
    Private Sub GlkItem_EditValueChanged(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles glkItem.EditValueChanged
        If glkItem.EditValue Is Nothing Then
            Exit Sub
        End If
        If glkItem.EditValue.ToString.Trim = String.Empty Then
            Exit Sub
        End If
        If Not glkItem.EditValue Is Nothing Then
            AddUOMIntoHashTbl(glkItem.EditValue.ToString)
        End If

        If Not glkItem.EditValue Is Nothing Then
            AddRecordIntoGrid("'" & EscapeSingleQuote(glkItem.EditValue.ToString()) & "'")
        End If

        glkItem.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Unlike the item handler, this one adds the grid row before caching the service's UOMs; both
    ''' steps finish before the lookup is cleared.
    ''' </summary>
    Private Sub GlkService_EditValueChanged(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles glkServices.EditValueChanged
        If glkServices.EditValue Is Nothing Then
            Exit Sub
        End If
        If glkServices.EditValue.ToString.Trim = String.Empty Then
            Exit Sub
        End If
        If Not glkServices.EditValue Is Nothing Then
            AddRecordIntoGrid("'" & EscapeSingleQuote(glkServices.EditValue.ToString()) & "'")
        End If

        If Not glkServices.EditValue Is Nothing Then
            AddUOMIntoHashTbl(glkServices.EditValue.ToString)
        End If

        glkServices.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Reloads a server-mode lookup source so the popup shows current data, then warns and moves
    ''' focus to the customer or currency field when either is empty; the reload happens before
    ''' these checks, so it runs even when the warning is shown.
    ''' </summary>
    Private Sub GridLookup_Popup_ApearAfterPopupReload(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is GridLookUpEdit Then
            If (TryCast(sender, GridLookUpEdit).Properties.DataSource IsNot Nothing AndAlso TypeOf TryCast(sender, GridLookUpEdit).Properties.DataSource Is XPServerCollectionSource) Then
                TryCast(TryCast(sender, GridLookUpEdit).Properties.DataSource, XPServerCollectionSource).Reload()
            End If
        End If
        If GlkCustomer.EditValue Is Nothing OrElse GlkCustomer.EditValue.ToString.Trim() = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            GlkCustomer.Focus()
            Exit Sub
        End If
        If glkCurrency.EditValue Is Nothing OrElse glkCurrency.EditValue.ToString.Trim() = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Deletes the focused grid row and recalculates the net amount.
    ''' </summary>
    Private Sub repcmdDelete_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub
    ''' <summary>
    ''' Clears header, reserve fields, grid and transaction data before InitDefaultValue, so
    ''' defaults are set after those resets rather than being wiped by them.
    ''' </summary>
    Private Sub cmdClear_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ResetGridLookup()
        InitDefaultValue()
        ClearSearchPanel()
        EnableControl("")
        ClearDynamicText()
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub cmdClose_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

End Class

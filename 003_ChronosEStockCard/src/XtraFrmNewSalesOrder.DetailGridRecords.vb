' Handles the line-item grid of the sales order form. Picking an item or service in a lookup first
' caches that item's units of measure in m_SelectedUOMHash. It then fetches the item's quote rows
' for the chosen customer, converts them to the selling currency and imports them into
' m_dsSalesOrderDetail, which backs gv through a DataView. Adding or deleting a row ends with
' CalculateNetAmount, which rebuilds the net total from the grid's TxnAmt summary, tax, delivery
' and deposit. The Clear button resets the header fields, the reserve fields and the grid in a
' fixed sequence.
Imports System.IO.File
Imports eStockCardCustomReport
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.UserSkins
Imports DevExpress.Utils
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTabbedMdi
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraLayout
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraPivotGrid.Customization
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraCharts.Designer
Imports DevExpress.XtraPrintingLinks
Imports System.Data.SqlClient


Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Empties the fifteen reserve fields, but the two date fields differ: column 9 is blanked
    ''' while column 10 is reset to today's date.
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
        ' Today is formatted with gs_DateFormat so the text matches the format the rest of the
        ' form uses.
        dtpReserveCol10.Text = Format(Today, gs_DateFormat)
        spnReserveCol11.Text = ""
        spnReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        MemoReserveCol15.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the customer header; each lookup is set to Nothing and then to an empty string, so it
    ''' ends up holding an empty string rather than Nothing.
    ''' </summary>
    Protected Sub ClearCustomerInfo()
        glkCustomer.EditValue = CObj(Nothing)
        glkCustomer.EditValue = String.Empty

        cboAttentionTo.EditValue = CObj(Nothing)
        cboAttentionTo.EditValue = String.Empty
        txtFaxNo.Text = String.Empty
        txtCustTelNo.Text = String.Empty
        MemoBilLTo.Text = String.Empty
        txtCustPo.Text = String.Empty
        glkPaymentTerm.EditValue = CObj(Nothing)
        glkPaymentTerm.EditValue = String.Empty
        glkSalesInCharge.EditValue = CObj(Nothing)
        glkSalesInCharge.EditValue = String.Empty
        ' The ProcessNewValue handler is detached while the text edit style is changed and
        ' reattached afterwards, so it is not attached during the change.
        RemoveHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue
        glkSalesInCharge.Properties.TextEditStyle = TextEditStyles.Standard
        AddHandler glkSalesInCharge.ProcessNewValue, AddressOf glkSalesInCharge_ProcessNewValue

        glkCurrency.EditValue = CObj(Nothing)
        glkCurrency.EditValue = String.Empty
        ' Currency is not left blank: it ends on the base currency, so AddRecordIntoGrid still
        ' converts prices after a clear.
        glkCurrency.EditValue = gs_BaseCurrencyCode
        ChkShipSameBill.Checked = False

        txtTxnNo.Text = String.Empty
        txtTxnNo.Text = String.Empty
        txtRevision.Text = String.Empty
        ' Dropping m_Rec detaches the form from any previously loaded record.
        m_Rec = Nothing
        txtStatus.Text = String.Empty
        dtTxnDate.EditValue = Today
    End Sub

    ''' <summary>
    ''' Adds the picked item to the grid, then clears the lookup. Clearing raises this event again,
    ''' but the Nothing check makes that second call return at once.
    ''' </summary>
    Private Sub glkItem_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkItem.EditValueChanged
        If glkItem.EditValue Is Nothing Then Exit Sub
        If glkItem.EditValue.ToString.Trim = String.Empty Then Exit Sub
        If glkItem.EditValue IsNot Nothing Then
            AddUOMIntoHashTbl(glkItem.EditValue.ToString)
        End If
        If glkItem.EditValue IsNot Nothing Then
            ' Builds a filter fragment; for item code ABC it passes "AND (A.itm_code='ABC')", with
            ' quotes in the code passed through SqlEscape.
            AddRecordIntoGrid("AND (A.itm_code='" + SqlEscape(glkItem.EditValue.ToString) + "')")
        End If

        glkItem.EditValue = CObj(Nothing)
    End Sub
    ''' <summary>
    ''' Reloads a server-mode lookup source when the sender uses one, then requires a customer
    ''' before a currency; only the first missing value is reported and focused.
    ''' </summary>
    Private Sub Common_EditValueChanged(ByVal c As Object, ByVal e As System.EventArgs)
        If TypeOf (c) Is GridLookUpEdit Then
            If (CType(c, GridLookUpEdit).Properties.DataSource IsNot Nothing) AndAlso (TypeOf (CType(c, GridLookUpEdit).Properties.DataSource) Is XPServerCollectionSource) Then
                CType(CType(c, GridLookUpEdit).Properties.DataSource, XPServerCollectionSource).Reload()
            End If
        End If

        If glkCustomer.EditValue Is Nothing OrElse glkCustomer.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Exit Sub
        ElseIf glkCurrency.EditValue Is Nothing OrElse glkCurrency.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Limits a row's UOM dropdown to that row's item, e.g. item ABC gives the filter
    ''' itu_itm_code='ABC'. A blank item leaves the previous filter in place, and an
    ''' IndexOutOfRangeException is swallowed.
    ''' </summary>
    Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
        Try
            If gv.RowCount > 0 Then
                If gv.IsValidRowHandle(Rowhandle) Then
                    Dim SelectedItem As String = String.Empty
                    SelectedItem = gv.GetRowCellValue(Rowhandle, "itm_code").ToString.Trim
                    If SelectedItem.Trim.Equals(String.Empty) Then Exit Sub
                    RepSender.View.ActiveFilterString = "itu_itm_code='" + SqlEscape(SelectedItem).Trim + "'"
                End If
            End If
        Catch ex As IndexOutOfRangeException
        End Try
    End Sub

    ''' <summary>
    ''' AcceptChanges runs first, so pending deletes become permanent and added rows become
    ''' Unchanged before the grid is rebound to a new DataView of the first table.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()
        m_dsSalesOrderDetail.AcceptChanges()
        Dim dvtransaction As DataView
        Dim dvm As New DataViewManager(m_dsSalesOrderDetail)
        dvtransaction = dvm.CreateDataView(m_dsSalesOrderDetail.Tables(0))
        gc.DataSource = dvtransaction

        If gv.Columns.Count > 0 Then


            ' Each column is formatted only if the bound table has that field, so a missing column
            ' is skipped instead of throwing.
            If gv.Columns.ColumnByFieldName("ord_rate") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("ord_rate").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("ord_rate").DisplayFormat.FormatString = gs_UnitCostFormat
                gv.Columns.ColumnByFieldName("ord_rate").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
            End If

            If gv.Columns.ColumnByFieldName("TxnQty") IsNot Nothing Then
                gv.Columns("TxnQty").OptionsColumn.FixedWidth = True
                gv.Columns("TxnQty").Width = 75
            End If

            If gv.Columns.ColumnByFieldName("TxnAmt") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("TxnAmt").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("TxnAmt").DisplayFormat.FormatString = gs_UnitCostFormat
                gv.Columns.ColumnByFieldName("TxnAmt").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                ' The footer shows the column total; with a unit cost format of n2 and a total of
                ' 1234.5, it reads Amount=1,234.50.
                gv.Columns("TxnAmt").SummaryItem.DisplayFormat = "Amount={0:" & gs_UnitCostFormat & "}"
                gv.Columns("TxnAmt").OptionsColumn.AllowEdit = True
            End If

            If gv.Columns.ColumnByFieldName("ord_price") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("ord_price").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("ord_price").DisplayFormat.FormatString = gs_UnitCostFormat
                gv.Columns.ColumnByFieldName("ord_price").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                gv.Columns("ord_price").SummaryItem.DisplayFormat = "Tax Amount={0:" & gs_UnitCostFormat & "}"
            End If

            If gv.Columns.ColumnByFieldName("ord_disc1") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("ord_disc1").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("ord_disc1").DisplayFormat.FormatString = "n"
                gv.Columns.ColumnByFieldName("ord_disc1").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                gv.Columns("ord_disc1").SummaryItem.DisplayFormat = "Dist1"

            End If

            If gv.Columns.ColumnByFieldName("ord_tot_rate") IsNot Nothing Then
                gv.Columns.ColumnByFieldName("ord_tot_rate").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns.ColumnByFieldName("ord_tot_rate").DisplayFormat.FormatString = gs_UnitCostFormat
                gv.Columns.ColumnByFieldName("ord_tot_rate").AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

                ' The total rate column is display only; users edit its inputs, not the column
                ' itself.
                gv.Columns.ColumnByFieldName("ord_tot_rate").OptionsColumn.ReadOnly = True
                gv.Columns("ord_tot_rate").SummaryItem.DisplayFormat = "Total Amount={0:" & gs_UnitCostFormat & "}"
            End If

        End If

        Common.DoGridStandard(gv)
    End Sub
    ''' <summary>
    ''' Needs glkCustomer.EditValue to be set, since it is converted to a string for the query. The
    ''' net amount is recalculated even when no rows come back.
    ''' </summary>
    Protected Sub AddRecordIntoGrid(ByVal ValueToMap As String)
        Dim clsCom As New clsNewSalesOrder(gs_ConnStr)
        Dim dsRec As DataSet = clsCom.GetSOQuoteItemInfobyItemCodeByCustomer(gs_FiscalID, ValueToMap, glkCustomer.EditValue.ToString, Nothing)
        If dsRec IsNot Nothing AndAlso dsRec.Tables.Count > 0 AndAlso dsRec.Tables(0).Rows.Count > 0 Then
            GiveNumberToEachMasterRow(dsRec, recKey)

            Dim RRow As DataRow = Nothing
            For Each Row As DataRow In dsRec.Tables(0).Rows
                Dim GridRowHandle As Integer = -1
                ' LocateByValue searches from row 0 and returns the first row with this item code,
                ' or an invalid handle if there is none.
                GridRowHandle = gv.LocateByValue(0, gv.Columns("itm_code"), Row("itm_code").ToString)

                If glkCurrency.EditValue IsNot Nothing Then
                    ' Conversion runs on every returned row, before the duplicate check, and only
                    ' when a currency is selected.
                    SalesComm.ConvertPriceToSellingCurrency(gs_ConnStr, glkCurrency.EditValue.ToString, Row, gs_BaseCurrencyCode, gs_FiscalID)
                End If

                ' Rows are imported when the item is new or when the first matching grid row has a
                ' different UOM. If the grid holds ABC in PCS, an incoming ABC in PCS is skipped,
                ' while ABC in BOX (case and spaces ignored) is added.
                If Not (gv.IsValidRowHandle(GridRowHandle)) Then
                    m_dsSalesOrderDetail.Tables(0).ImportRow(Row)
                ElseIf Not (gv.GetRowCellValue(GridRowHandle, gcItemUOM).ToString.Trim.ToUpper.Equals(Common.GetString(Row("pur_uom")).ToUpper.Trim)) Then
                    m_dsSalesOrderDetail.Tables(0).ImportRow(Row)
                End If
            Next
        End If
        clsCom = Nothing
        CalculateNetAmount()
    End Sub
    ''' <summary>
    ''' Deletes only the first grid row whose item equals the value; nothing is recalculated when no
    ''' row matches.
    ''' </summary>
    Protected Sub RemoveRecordFromList(ByVal ValueToRemove As String)
        Dim GridRowHandle As Integer = -1
        GridRowHandle = gv.LocateByValue(0, gcItem, ValueToRemove)
        If GridRowHandle >= 0 Then
            ' DataRow.Delete removes an added row outright but only marks a loaded row as Deleted,
            ' which AcceptChanges later makes final.
            gv.GetDataRow(GridRowHandle).Delete()
            CalculateNetAmount()
        End If
    End Sub
    ''' <summary>
    ''' Removes the focused row; negative handles, such as when no data row is focused, are ignored.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim GridRowHandle As Integer = -1
        GridRowHandle = gv.FocusedRowHandle

        If GridRowHandle >= 0 Then
            gv.GetDataRow(GridRowHandle).Delete()
            CalculateNetAmount()
        End If
    End Sub

    ''' <summary>
    ''' Net equals the TxnAmt total plus tax plus delivery minus deposit, rounded to
    ''' gs_AmountDecimal. For example, 1000 at a 6 percent tax rate gives 60 tax; adding 20 delivery
    ''' and taking off 100 deposit gives 980.
    ''' </summary>
    Protected Sub CalculateNetAmount()
        If gv.RowCount > 0 Then gv.UpdateTotalSummary()
        Dim AmountB4Tax As Double = 0
        Dim TaxAmt As Double = 0

        If gv.RowCount > 0 Then
            ' With no rows the pre-tax amount stays 0 and the summary is not read.
            AmountB4Tax = Common.GetDouble(gv.Columns("TxnAmt").SummaryItem.SummaryValue)
        End If

        If Not (glkTaxScheme.EditValue Is Nothing) Then
            If Not (glkTaxScheme.EditValue.ToString.Trim.Equals(String.Empty)) Then
                Dim RowIndex As Integer = glkTaxScheme.Properties.GetIndexByKeyValue(glkTaxScheme.EditValue.ToString)
                If RowIndex <> -1 Then
                    ' Tax is recomputed only when the net amount box already has text; otherwise
                    ' TaxAmt stays 0 for this total and the tax box keeps its old value.
                    If Not (txtNetAmount.Text.Trim = String.Empty) Then
                        ' tx_rate is a percentage of the pre-tax total, read from the tax lookup
                        ' row that matches the selected key.
                        TaxAmt = Math.Round(Common.GetDouble(glkTaxScheme.Properties.View.GetRowCellValue(RowIndex, "tx_rate")) * AmountB4Tax / 100, gs_AmountDecimal)
                        txtTxnTaxAmount.Text = TaxAmt.ToString
                    End If
                End If
            End If
        End If

        Dim dDeliveryAmt As Double = 0

        If Not (txtDeliveryCharges.Text.Trim.Equals(String.Empty)) Then
            dDeliveryAmt = Common.GetDouble(txtDeliveryCharges.EditValue)
        End If

        Dim dDepositAmt As Double = 0

        If Not (txtLessDeposit.Text.Trim.Equals(String.Empty)) Then
            dDepositAmt = Common.GetDouble(txtLessDeposit.EditValue)
        End If

        AmountB4Tax = Math.Round(AmountB4Tax + TaxAmt + dDeliveryAmt - dDepositAmt, gs_AmountDecimal)

        txtNetAmount.Text = AmountB4Tax.ToString
    End Sub
    Private Sub AddToSelectedUOMHashTbl(ByVal Code As String, ByVal UOM As String)
        Dim frow As DataRow = Nothing

        ' Find with two values needs a two-column primary key on this table, in code then UOM
        ' order. An existing pair is left alone, so duplicates are ignored.
        frow = m_SelectedUOMHash.Tables("dsSelectedUOM").Rows.Find(New String() {Code, UOM})
        If frow Is Nothing Then
            Dim M_Row As DataRow = Nothing
            M_Row = m_SelectedUOMHash.Tables("dsSelectedUOM").NewRow
            M_Row("code") = Code
            M_Row("value") = UOM
            m_SelectedUOMHash.Tables("dsSelectedUOM").Rows.Add(M_Row)
        End If
    End Sub
    ''' <summary>
    ''' UOMs are loaded once per item: if any row for the code is already cached, the lookup is
    ''' skipped entirely.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim FindRow() As DataRow = m_SelectedUOMHash.Tables("dsSelectedUOM").Select("code='" + SqlEscape(ItemCode).Trim + "'")
        If FindRow.Length = 0 Then
            Dim ds As DataSet = Nothing
            ds = Common.LookupItemUOM(gs_ConnStr, gs_FiscalID, ItemCode, False, Nothing)
            If Not (ds Is Nothing) Then
                If ds.Tables.Count > 0 Then
                    For Each row As DataRow In ds.Tables(0).Rows
                        ' Rows marked Deleted are skipped, because reading their fields would
                        ' throw.
                        If Not (row.RowState = DataRowState.Deleted) Then
                            AddToSelectedUOMHashTbl(row("itu_itm_code").ToString, row("itu_uom").ToString)
                        End If
                    Next
                End If
            End If
            ds = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Same flow as glkItem: cache the UOMs, import the quote rows, then clear the lookup, which
    ''' re-fires the event and hits the early exit.
    ''' </summary>
    Private Sub glkServices_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkServices.EditValueChanged
        If glkServices.EditValue Is Nothing Then Exit Sub
        If glkServices.EditValue.ToString.Trim = String.Empty Then Exit Sub

        If glkServices.EditValue IsNot Nothing Then
            AddUOMIntoHashTbl(glkServices.EditValue.ToString)
        End If

        If glkServices.EditValue IsNot Nothing Then
            AddRecordIntoGrid("AND (A.itm_code='" + SqlEscape(glkServices.EditValue.ToString) + "')")
        End If

        glkServices.EditValue = CObj(Nothing)
    End Sub
    ''' <summary>
    ''' The grid's in-row delete button acts on the focused row.
    ''' </summary>
    Private Sub RepcmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub


    ''' <summary>
    ''' Resets the form in order: customer header, reserve fields, grid, transaction, lookups,
    ''' defaults, search panel, control state and dynamic text. Any exception stops the remaining
    ''' steps silently, but Finally still restores the cursor.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ClearCustomerInfo()
            ClearReserveColValue()
            ClearGridDetail()
            ClearTxn()
            ResetGridLookup()
            InitDefaultValue()
            ClearSearchPanel()
            EnableControl(String.Empty)
            ClearDynamicText()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class

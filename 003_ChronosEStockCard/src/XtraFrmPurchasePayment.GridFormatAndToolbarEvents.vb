' Sets up the purchase payment detail grid and handles the form's toolbar, supplier and search
' events. AddFormatToGridColumn binds table 0 of m_dsPurchasePaymentDetail to gc through a
' DataView, then captions, formats and sums the known columns of gv and restricts editing to a
' fixed set of fields. Picking a supplier refills that same table with the supplier's bills
' through ResetPaymentButton, which may first open the new-supplier dialog. Removing the focused
' row and refilling the table both end in CalculateNetAmount, so the totals follow the rows.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow when fetched bills are numbered, before they are
    ''' imported into the detail table.
    ''' </summary>
    Dim m_MasterRowHandle As Integer

#Region " Main "

    Protected Sub AddFormatToGridColumn()
        ' The grid binds to a view over table 0, not to a copy, so rows later imported into or
        ' deleted from that table show up in the grid directly.
        Dim dataViewManagerPMT As DataViewManager = New DataViewManager(m_dsPurchasePaymentDetail)
        Dim dv As DataView = dataViewManagerPMT.CreateDataView(m_dsPurchasePaymentDetail.Tables(0))

        ' Setting up the data grid control and the data view manager
        gc.DataSource = dv

        Dim idx As Integer
        ' With no columns generated, all formatting is skipped, but DoGridStandard below still
        ' runs.
        If gv.Columns.Count > 0 Then
            gv.OptionsDetail.ShowDetailTabs = False
            gv.OptionsView.ShowFooter = True

            ' Each block is guarded by ColumnByFieldName, so a field missing from the dataset is
            ' skipped instead of failing on the name lookup.
            If Not gv.Columns.ColumnByFieldName("RowNo") Is Nothing Then
                gv.Columns("RowNo").Caption = "#"
                ' RowNo stays hidden, yet ResetPaymentButton sorts on it to keep the numbered
                ' order of fetched bills.
                gv.Columns("RowNo").Visible = False
                gv.Columns("RowNo").OptionsColumn.FixedWidth = False
            End If

            If Not gv.Columns.ColumnByFieldName("InUse") Is Nothing Then
                gv.Columns("InUse").OptionsColumn.ShowCaption = False
            End If

            If Not gv.Columns.ColumnByFieldName("Check") Is Nothing Then
                gv.Columns("Check").OptionsColumn.ShowCaption = False
                ' Maps the check editor to Boolean values, so ticking a row stores True and
                ' unticking stores False in the Check field.
                Repcheck.ValueChecked = True
                Repcheck.ValueUnchecked = False
            End If

            If Not gv.Columns.ColumnByFieldName("BillDate") Is Nothing Then
                gv.Columns("BillDate").Caption = "Bill Date"
                gv.Columns("BillDate").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
            End If

            If Not gv.Columns.ColumnByFieldName("BillNo") Is Nothing Then
                gv.Columns("BillNo").OptionsColumn.FixedWidth = True
                gv.Columns("BillNo").Width = 75
            End If

            If Not gv.Columns.ColumnByFieldName("PaidPayOff") Is Nothing Then
                gv.Columns("PaidPayOff").Caption = ""
                gv.Columns("PaidPayOff").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("PaidPayOff").ColumnEdit = RepBillNo
                ' With the text editor disabled the user cannot type into PaidPayOff cells, and
                ' the column cannot be resized.
                RepBillNo.TextEditStyle = TextEditStyles.DisableTextEditor
                gv.Columns("PaidPayOff").OptionsColumn.AllowSize = False
            End If

            If Not gv.Columns.ColumnByFieldName("OriGrandTotal") Is Nothing Then
                gv.Columns("OriGrandTotal").Caption = "Original Bill Amt."
                gv.Columns("OriGrandTotal").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("OriGrandTotal").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("OriGrandTotal").DisplayFormat.FormatString = gn_SystemFormatNumberCurrency
                ' The footer format is built by wrapping the system currency format, so a format
                ' of n2 would give {0:n2} and show the column total with two decimals.
                gv.Columns("OriGrandTotal").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                gv.Columns("OriGrandTotal").SummaryItem.FieldName = "OriGrandTotal"
                gv.Columns("OriGrandTotal").SummaryItem.DisplayFormat = "{0:" + gn_SystemFormatNumberCurrency + "}"
            End If

            If Not gv.Columns.ColumnByFieldName("OutstandingBalance") Is Nothing Then
                gv.Columns("OutstandingBalance").Caption = "Outstanding Bal."
                gv.Columns("OutstandingBalance").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("OutstandingBalance").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("OutstandingBalance").DisplayFormat.FormatString = gn_SystemFormatNumberCurrency
                gv.Columns("OutstandingBalance").SummaryItem.FieldName = "OutstandingBalance"
                gv.Columns("OutstandingBalance").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                gv.Columns("OutstandingBalance").SummaryItem.DisplayFormat = "{0:" + gn_SystemFormatNumberCurrency + "}"
            End If

            If Not gv.Columns.ColumnByFieldName("PaymentAmount") Is Nothing Then
                ' PaymentAmount is hidden and kept out of the customization form, but it is still
                ' formatted, summed and left editable.
                gv.Columns("PaymentAmount").Visible = False
                gv.Columns("PaymentAmount").OptionsColumn.ShowInCustomizationForm = False
                gv.Columns("PaymentAmount").Caption = "Payment Amount"
                gv.Columns("PaymentAmount").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("PaymentAmount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("PaymentAmount").DisplayFormat.FormatString = gn_SystemFormatNumberCurrency
                gv.Columns("PaymentAmount").SummaryItem.FieldName = "PaymentAmount"
                gv.Columns("PaymentAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                gv.Columns("PaymentAmount").SummaryItem.DisplayFormat = "{0:" + gn_SystemFormatNumberCurrency + "}"
            End If

            If Not gv.Columns.ColumnByFieldName("Credit") Is Nothing Then
                gv.Columns("Credit").Caption = "Credit"
                gv.Columns("Credit").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("Credit").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("Credit").DisplayFormat.FormatString = gn_SystemFormatNumberCurrency
                gv.Columns("Credit").SummaryItem.FieldName = "Credit"
                gv.Columns("Credit").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                gv.Columns("Credit").SummaryItem.DisplayFormat = "{0:" + gn_SystemFormatNumberCurrency + "}"
            End If

            If Not gv.Columns.ColumnByFieldName("PaidAmount") Is Nothing Then
                gv.Columns("PaidAmount").Caption = "Paid Amount"
                gv.Columns("PaidAmount").AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
                gv.Columns("PaidAmount").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                gv.Columns("PaidAmount").DisplayFormat.FormatString = gn_SystemFormatNumberCurrency
                gv.Columns("PaidAmount").SummaryItem.FieldName = "PaidAmount"
                gv.Columns("PaidAmount").SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                gv.Columns("PaidAmount").SummaryItem.DisplayFormat = "{0:" + gn_SystemFormatNumberCurrency + "}"
            End If

            ' Every column is first made editable, then any field not in the list of ten is
            ' locked, so a column such as InUse ends read-only while BillNo and the amount columns
            ' stay editable.
            For idx = 0 To gv.Columns.Count - 1
                gv.Columns(idx).OptionsColumn.AllowEdit = True
                If gv.Columns(idx).FieldName <> "RowNo" And _
                   gv.Columns(idx).FieldName <> "BillDate" And _
                   gv.Columns(idx).FieldName <> "PaidPayOff" And _
                   gv.Columns(idx).FieldName <> "BillNo" And _
                   gv.Columns(idx).FieldName <> "OriGrandTotal" And _
                   gv.Columns(idx).FieldName <> "OutstandingBalance" And _
                   gv.Columns(idx).FieldName <> "PaymentAmount" And _
                   gv.Columns(idx).FieldName <> "Credit" And _
                   gv.Columns(idx).FieldName <> "PaidAmount" And _
                   gv.Columns(idx).FieldName <> "Check" Then
                    gv.Columns(idx).OptionsColumn.AllowEdit = False
                End If
            Next
        End If

        Common.DoGridStandard(gv)
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub

    Protected Sub RemoveRecordFromListByRowHandle()
        Dim _rowHandle As Integer = -1

        ' FocusedRowHandle is negative when no data row is focused, such as on an empty grid or a
        ' group row, and then nothing is deleted.
        _rowHandle = gv.FocusedRowHandle

        If _rowHandle >= 0 Then
            ' Delete removes a newly added row outright and marks an existing one as deleted; the
            ' recalculation runs in either case.
            gv.GetDataRow(_rowHandle).Delete()
        End If
        CalculateNetAmount()
    End Sub

#End Region

#Region " Add New Purchase Payment "

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Resets the supplier, reserved columns, grid, transaction fields and lookups before
        ' default values are applied, then returns the screen to Normal mode.
        ClearSupplierInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ResetGridLookup()
        InitDefaultValue()
        ClearSearchPanel()
        EnableControl("")
        m_ScreenMode = ScreenMode.Normal
        ClearDynamicText()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub glkSupplier_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkSupplier.EditValueChanged
        ' A missing or blank supplier value exits before any lookup or grid refill.
        If glkSupplier.EditValue Is Nothing Then Exit Sub
        If glkSupplier.EditValue.ToString.Trim = String.Empty Then Exit Sub

        ' ADDNEW is a lookup entry that opens the new-supplier dialog; afterwards execution
        ' continues with the same edit value.
        If glkSupplier.EditValue.ToString.Equals("ADDNEW") Then
            AddNewSupplierOnFly()
        End If

        GetSelectedSuppllierInfo(glkSupplier.EditValue.ToString)
        ' The credit entry is cleared whenever the supplier changes, before the bill list is
        ' reloaded.
        txtCredit.Text = String.Empty
        ResetPaymentButton()
    End Sub

    Private Sub ResetPaymentButton()
        Dim objLib As New clsNewPurchasePayment(gs_DBSetting)
        ' Fetches the bills of the selected supplier for the current company.
        Dim oDs As DataSet = objLib.GetSuppBillNo(gn_CurComp, Common.GetString(glkSupplier.EditValue))
        Dim dr As DataRow
        Dim oRow As DataRow
        If Not oDs Is Nothing AndAlso oDs.Tables.Count > 0 Then
            ' The detail table is cleared only when at least one bill is returned; with an empty
            ' result the earlier rows remain.
            If oDs.Tables(0).Rows.Count > 0 Then
                m_dsPurchasePaymentDetail.Tables(0).Rows.Clear()
                ' Rows are numbered before import so the RowNo sort below gives a stable order.
                GiveNumberToEachMasterRow(oDs, m_MasterRowHandle)
                dr = Nothing
                For Each oRow In oDs.Tables(0).Rows
                    ' ImportRow copies each fetched row, with its values and row state, into the
                    ' bound detail table.
                    m_dsPurchasePaymentDetail.Tables(0).ImportRow(oRow)
                    oRow = Nothing
                Next
            End If
        End If
        objLib = Nothing

        ' Sorting on the hidden RowNo column keeps the grid in the numbered order, whatever column
        ' the user last sorted on.
        gv.Columns("RowNo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        CalculateNetAmount()
    End Sub

    Protected Sub AddNewSupplierOnFly()
        Dim dsSupplier As New DataSet
        ' The supplier schema supplies an empty new row, which the dialog fills in NewSupp mode;
        ' ShowDialog blocks until the dialog closes.
        dsSupplier = Common.LookupSupplierSchema(gs_DBSetting, gn_CurComp)
        Dim oRow As DataRow = dsSupplier.Tables(0).NewRow
        Dim dlgSupplier As New XtraFrmSupplier
        dlgSupplier.StartPosition = FormStartPosition.CenterScreen
        dlgSupplier.OriginalDs = dsSupplier
        dlgSupplier.FocusedRow = oRow
        dlgSupplier.TableMode = "NewSupp"
        dlgSupplier.ShowDialog()
        dlgSupplier.Dispose()
        dlgSupplier = Nothing
        dsSupplier.Dispose()
        dsSupplier = Nothing
        ' Both the entry lookup and the search lookup are repopulated from m_dsSupplier, so a
        ' supplier just added appears in each.
        ResourceCommon.PopulateSupplierLookup(gs_DBSetting, gn_CurComp, glkSupplier, m_dsSupplier, True)
        ResourceCommon.PopulateSupplierLookup(gs_DBSetting, gn_CurComp, glkSearchSupplier, m_dsSupplier, True)
    End Sub
#End Region

#Region " Others "

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim strFlag As String
        ' Only the Supplier search mode loads payment details; other modes fall through to the
        ' grid preference step.
        strFlag = cmbSearchBy.EditValue.ToString
        If strFlag = "Supplier" Then
            GetPurchasePaymentDetail(sender)
        End If
        ' The saved layout for the transaction list is applied per user and company after every
        ' search, whichever mode was chosen.
        ShowGridPreference(GridViewTxnList, "XtraFrmPurchasePaymentGridViewTxnList", go_CurrentUser.UserID, gn_CurComp)
    End Sub

#End Region

End Class

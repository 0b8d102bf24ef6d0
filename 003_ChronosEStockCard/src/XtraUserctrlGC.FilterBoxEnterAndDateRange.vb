' Keeps the report filter controls in step with the chosen report type and date range. When a
' filter combo (common, status, transaction no., area) gains focus, its handler picks a lookup
' loader by m_strReportType and refills that combo's list. Picking a preset in cbRange writes the
' matching start and end dates into updStartDate and updEndDate as strings in g_strDateFormat.
' Editing either date goes the other way: DateUtil.GetDateRange names the period the pair matches,
' and SetDateRange selects that preset in cbRange.
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Here this supplies month boundaries (GetStartOfMonth/GetEndOfMonth) for the three month
    ''' presets in cbRange_SelectedIndexChanged.
    ''' </summary>
    Dim m_objReportQueries As New clsReports

#Region "Field Setup"
    ''' <summary>
    ''' Refills the common lookup on every entry, not once, so it follows the current
    ''' m_strReportType. Report types that share a branch share a loader; for example, customer
    ''' incoming and outgoing stock cards both load card codes. A report type that no branch lists
    ''' keeps whatever list the combo already holds.
    ''' </summary>
    Private Sub cboCommon_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cboCommon.Enter
        If m_strReportType = clsReports.REPORT_GC_CUSTOMER_INCOMING_STOCK_CARD Or m_strReportType = clsReports.REPORT_GC_CUSTOMER_OUTGOING_STOCK_CARD Then
            LookupCardCode()
        ElseIf m_strReportType = clsReports.REPORT_GC_SUPPLIER_INCOMING_STOCK_CARD Or m_strReportType = clsReports.REPORT_GC_SUPPLIER_OUTGOING_STOCK_CARD Then
            LookupSupplierCode()
        ElseIf m_strReportType = clsReports.REPORT_GC_SERIAL_NUMBER_LIST Then
            LookupProductModel()
        ElseIf m_strReportType = clsReports.REPORT_GC_REFERENCE_NO_LIST Then
            LookupReferenceNoList()
        ElseIf m_strReportType = clsReports.REPORT_GC_LISTING Then
            LookupGCProduct()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_ITEM_ANALYSIS Or m_strReportType = clsReports.REPORT_GC_CARD_BY_STATUS_ANALYSIS Then
            LookupGCCardProduct()

        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_ANALYSIS_BY_AGING Then
            LookupGCCardProductByAging()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_AFTER_SOLD_ANALYSIS Then
            LookupGCCardProductAfterSold()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_NOT_SOLD_OUT_YET_ANALYSIS Then
            LookupGCCardProductNotSoldOutYet()

        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_SOLD_ANALYSIS Then
            LookupGCCardProductSold()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_ANALYSIS_BY_BATCH Then
            LookupGCCardProductByBatch()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_STOCK_ANALYSIS Then
            LookupGCCardStockProduct()

        ElseIf m_strReportType = clsReports.REPORT_GC_CARDSOLD_ANALYSIS_BY_BATCH_PERIOD Or m_strReportType = clsReports.REPORT_GC_DETAIL_CARDSOLD_BY_TRANSACTION_BATCH_PERIOD Then
            LookupGCCardProductByBatchPeriod()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_REDEEMED_ANALYSIS Then
            LookupGCCardRedeemedProduct()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_EXPIRED_ANALYSIS Then
            LookupGCCardExpiredProduct()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_SUMMARY Then
            LookupGCCardSummaryProduct()

        End If
    End Sub

    ''' <summary>
    ''' Chooses the status list by report type, mostly in parallel with cboCommon_Enter but not
    ''' always. Supplier outgoing stock cards, serial number lists and several card analyses have no
    ''' branch here, so their status list stays as it was. The batch-period and
    ''' detail-by-transaction reports share a product lookup in cboCommon but get different status
    ''' loaders here.
    ''' </summary>
    Private Sub cboStatus_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cboStatus.Enter
        If m_strReportType = clsReports.REPORT_GC_CUSTOMER_INCOMING_STOCK_CARD Or m_strReportType = clsReports.REPORT_GC_CUSTOMER_OUTGOING_STOCK_CARD Then
            LookupOutgoingStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_SUPPLIER_INCOMING_STOCK_CARD Then
            LookupIncomingStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_LISTING Then
            LookupGCStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_ANALYSIS_BY_AGING Then
            LookupGCCardStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_AFTER_SOLD_ANALYSIS Then
            LookupGCCardAfterSoldStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_NOT_SOLD_OUT_YET_ANALYSIS Then
            LookupGCCardNotSoldOutYetStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_ITEM_ANALYSIS Or m_strReportType = clsReports.REPORT_GC_CARD_BY_STATUS_ANALYSIS Then
            LookupGCCardItemStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_SOLD_ANALYSIS Then
            LookupGCCardSoldStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_CARD_ANALYSIS_BY_BATCH Then
            LookupGCCardBatchStatus()

        ElseIf m_strReportType = clsReports.REPORT_GC_CARDSOLD_ANALYSIS_BY_BATCH_PERIOD Then
            LookupGCBatchPeriodStatus()
        ElseIf m_strReportType = clsReports.REPORT_GC_DETAIL_CARDSOLD_BY_TRANSACTION_BATCH_PERIOD Then
            LookupGCProductStatus()

        End If
    End Sub

    ''' <summary>
    ''' Loads the product-status list into cboStatus. If the fetch returns Nothing or a DataSet with
    ''' no tables, it returns early and leaves the combo as it was.
    ''' </summary>
    Private Sub LookupGCProductStatus()
        Dim oDataSet As New DataSet
        oDataSet = LookupProductStatus(g_DBSetting, g_intDBType, True)
        If Not oDataSet Is Nothing Then
            If oDataSet.Tables.Count = 0 Then Return

            ' The edit value is cleared before rebinding, so an ID chosen from an earlier list
            ' can't stay selected against the new one. The old view columns are removed so a
            ' previous lookup's columns don't linger.
            cboStatus.EditValue = ""
            cboStatus.Properties.View.Columns.Clear()
            cboStatus.Properties.DataSource = oDataSet.Tables(0)
            ' The combo shows Description but its EditValue holds the row's ID, so code reading
            ' cboStatus.EditValue gets the ID.
            cboStatus.Properties.DisplayMember = "Description"
            cboStatus.Properties.ValueMember = "ID"
            cboStatus.Properties.View.BestFitColumns()

        End If
    End Sub

    ''' <summary>
    ''' Only the customer incoming stock card loads document numbers; for every other report type
    ''' the transaction list is left untouched.
    ''' </summary>
    Private Sub cboTxnNo_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cboTxnNo.Enter
        If m_strReportType = clsReports.REPORT_GC_CUSTOMER_INCOMING_STOCK_CARD Then
            LookupDocumentNo()
        End If
    End Sub

    ''' <summary>
    ''' One control serves two reports: sales-by-document fills cboArea with areas, while GC listing
    ''' fills it with the sales-in-charge list.
    ''' </summary>
    Private Sub cboArea_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles cboArea.Enter
        If m_strReportType = clsReports.REPORT_SALES_BY_DOCUMENT Then
            LoadAreaLE()
        ElseIf m_strReportType = clsReports.REPORT_GC_LISTING Then
            Dim oDataSet As New DataSet
            ' The fetched DataSet and the target combo both go to PopulateSalesInChargeLookup,
            ' which does the binding.
            oDataSet = LookupSalesInCharge(g_DBSetting, g_intDBType, True)
            PopulateSalesInChargeLookup(g_DBSetting, g_intDBType, cboArea, oDataSet)
        End If

    End Sub

    ''' <summary>
    ''' Turns the selected preset into start and end dates. Each date is stored as a string in
    ''' g_strDateFormat, not as a Date. The "ToDate" variants share their start with the matching
    ''' full period but end today; for example, ThisMonthToDate on the 10th ends on the 10th, not at
    ''' month end. Custom, and any value not listed, leaves both dates unchanged.
    ''' </summary>
    Private Sub cbRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbRange.SelectedIndexChanged
        Select Case CType(cbRange.EditValue, Range)
            Case Range.Today
                updStartDate.EditValue = Format(Now.Date, g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date, g_strDateFormat)
            Case Range.Yesterday
                updStartDate.EditValue = Format(Now.Date.AddDays(-1), g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date.AddDays(-1), g_strDateFormat)
            Case Range.ThisWeek
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisWeek(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfThisWeek(Now.Date), g_strDateFormat)
            Case Range.ThisWeekToDate
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisWeek(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date, g_strDateFormat)
            Case Range.LastWeek
                updStartDate.EditValue = Format(DateUtil.GetStartOfLastWeek(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfLastWeek(Now.Date), g_strDateFormat)
            Case Range.Last7Days
                ' Both ends are inclusive, so this spans seven calendar days: on the 10th the
                ' range runs from the 4th to the 10th.
                updStartDate.EditValue = Format(Now.Date.AddDays(-6), g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date, g_strDateFormat)
            Case Range.ThisMonth
                ' Month bounds come from m_objReportQueries, which takes the reference date as a
                ' string along with the format. Week, quarter and year bounds come from DateUtil
                ' instead.
                updStartDate.EditValue = Format(m_objReportQueries.GetStartOfMonth(Now.Date.ToString, g_strDateFormat), g_strDateFormat)
                updEndDate.EditValue = Format(m_objReportQueries.GetEndOfMonth(Now.Date.ToString, g_strDateFormat), g_strDateFormat)
            Case Range.ThisMonthToDate
                updStartDate.EditValue = Format(m_objReportQueries.GetStartOfMonth(Now.Date.ToString, g_strDateFormat), g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date, g_strDateFormat)
            Case Range.LastMonth
                ' AddMonths(-1) moves the reference date into the previous month before the bounds
                ' are taken. It clamps the day to that month's length, so the 31st of a month
                ' after a 30-day month becomes the 30th. That still falls in the previous month,
                ' so the whole of that month is chosen.
                updStartDate.EditValue = Format(m_objReportQueries.GetStartOfMonth(Now.Date.AddMonths(-1).ToString, g_strDateFormat), g_strDateFormat)
                updEndDate.EditValue = Format(m_objReportQueries.GetEndOfMonth(Now.Date.AddMonths(-1).ToString, g_strDateFormat), g_strDateFormat)
            Case Range.ThisQuarter
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisQuarter(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfThisQuarter(Now.Date), g_strDateFormat)
            Case Range.ThisQuarterToDate
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisQuarter(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date, g_strDateFormat)
            Case Range.LastQuarter
                updStartDate.EditValue = Format(DateUtil.GetStartOfLastQuarter(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfLastQuarter(Now.Date), g_strDateFormat)
            Case Range.ThisYear
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisYear(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfThisYear(Now.Date), g_strDateFormat)
            Case Range.ThisYearToDate
                updStartDate.EditValue = Format(DateUtil.GetStartOfThisYear(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(Now.Date, g_strDateFormat)
            Case Range.LastYear
                updStartDate.EditValue = Format(DateUtil.GetStartOfLastYear(Now.Date), g_strDateFormat)
                updEndDate.EditValue = Format(DateUtil.GetEndOfLastYear(Now.Date), g_strDateFormat)
        End Select
    End Sub

    ''' <summary>
    ''' Maps the range text returned by DateUtil.GetDateRange to the matching Range value and
    ''' selects it in cbRange. Text that matches no case leaves cbRange on its current value.
    ''' </summary>
    Private Sub SetDateRange(ByRef strRange As String)
        Select Case strRange
            Case EnumDateRange.Today
                cbRange.EditValue = Range.Today
            Case EnumDateRange.Yesterday
                cbRange.EditValue = Range.Yesterday
            Case EnumDateRange.ThisWeek
                cbRange.EditValue = Range.ThisWeek
            Case EnumDateRange.ThisWeekToDate
                cbRange.EditValue = Range.ThisWeekToDate
            Case EnumDateRange.LastWeek
                cbRange.EditValue = Range.LastWeek
            Case EnumDateRange.Last7Days
                cbRange.EditValue = Range.Last7Days
            Case EnumDateRange.ThisMonth
                cbRange.EditValue = Range.ThisMonth
            Case EnumDateRange.ThisMonthToDate
                cbRange.EditValue = Range.ThisMonthToDate
            Case EnumDateRange.LastMonth
                cbRange.EditValue = Range.LastMonth
            Case EnumDateRange.ThisQuarter
                cbRange.EditValue = Range.ThisQuarter
            Case EnumDateRange.ThisQuarterToDate
                cbRange.EditValue = Range.ThisQuarterToDate
            Case EnumDateRange.LastQuarter
                cbRange.EditValue = Range.LastQuarter
            Case EnumDateRange.ThisYear
                cbRange.EditValue = Range.ThisYear
            Case EnumDateRange.ThisYearToDate
                cbRange.EditValue = Range.ThisYearToDate
            Case EnumDateRange.LastYear
                cbRange.EditValue = Range.LastYear
            Case EnumDateRange.Custom
                cbRange.EditValue = Range.Custom

        End Select
    End Sub

    ''' <summary>
    ''' After the end date changes, works out which preset the start/end pair now matches and
    ''' selects it, so cbRange never shows a preset that disagrees with the dates. Both editors must
    ''' hold values CType can turn into a Date. An EditValue of Nothing becomes the default Date.
    ''' </summary>
    Private Sub updEndDate_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles updEndDate.EditValueChanged
        Dim strRangeTxt As String = DateUtil.GetDateRange(CType(updStartDate.EditValue, Date), CType(updEndDate.EditValue, Date))
        SetDateRange(strRangeTxt)
    End Sub

    ''' <summary>
    ''' Re-syncs from the values present when the mouse button goes down, which is before any edit
    ''' that click may trigger.
    ''' </summary>
    Private Sub updEndDate_MouseDown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles updEndDate.MouseDown
        Dim strRangeTxt As String = DateUtil.GetDateRange(CType(updStartDate.EditValue, Date), CType(updEndDate.EditValue, Date))
        SetDateRange(strRangeTxt)
    End Sub

    ''' <summary>
    ''' Same re-sync on a key press. It reads the dates before the key has been applied to the
    ''' editor.
    ''' </summary>
    Private Sub updEndDate_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles updEndDate.KeyDown
        Dim strRangeTxt As String = DateUtil.GetDateRange(CType(updStartDate.EditValue, Date), CType(updEndDate.EditValue, Date))
        SetDateRange(strRangeTxt)
    End Sub

    ''' <summary>
    ''' Mirrors the end-date handler, so a change to either end of the range updates cbRange.
    ''' </summary>
    Private Sub updStartDate_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles updStartDate.EditValueChanged
        Dim strRangeTxt As String = DateUtil.GetDateRange(CType(updStartDate.EditValue, Date), CType(updEndDate.EditValue, Date))
        SetDateRange(strRangeTxt)
    End Sub
#End Region

End Class
